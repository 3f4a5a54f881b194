' Exposes delivery (expedition), packing-list, inspection and deletion operations as a service
' class. Each method builds a business object such as CDelivery, CPackingList or CInspectionList,
' hands it this instance's single CDBAccess, opens the base, delegates, closes the base and
' returns what the object produced. Methods that write begin a transaction on dbAccess.connection
' and store it in dbAccess.transaction. They commit on success, roll back and rethrow on an
' exception, and close the base in Finally. Because every call reuses the one dbAccess and its
' single transaction slot, calls on the same instance must not overlap.
Imports DRADEREX_DBTools
Imports PeldeRex
Public Class RSDelivery
    Inherits RSSPM

    ''' <summary>
    ''' Shared by every method of the instance: each call opens it, passes it to the business object
    ''' it creates, and closes it before returning.
    ''' </summary>
    Private dbAccess As New DRADEREX_DBTools.CDBAccess
    ''' <summary>
    ''' Only del uses it, to draw an error-session number with getFirstID. It is bound to dbAccess
    ''' there after the transaction has started.
    ''' </summary>
    Private Tool As New CTools

    ''' <summary>
    ''' Loads the packing list inside an open/close pair, then returns a copy of its delivery
    ''' address. The caller gets data detached from the CPackingList, which is discarded.
    ''' </summary>
    Public Function getPKGCoordLivraison(idpkg As Integer) As DTS_CoordLivraison
        Dim p As New CPackingList
        p.setDBAccess(dbAccess)
        dbAccess.openBase()
        p.loadFromID(idpkg)
        dbAccess.closeBase()

        ' DataSet.Copy returns a plain DataSet, so the cast restores the typed DTS_CoordLivraison
        ' result.
        Return DirectCast(p.AddressDelivery.Copy, DTS_CoordLivraison)
    End Function

    ''' <summary>
    ''' Adds several expeditions in one transaction, so either every addition is committed or, on
    ''' any exception, all are rolled back and the exception is rethrown.
    ''' </summary>
    Public Function addExpToPacking(idexp As List(Of Integer), idpkg As Integer) As Boolean
        Dim p As New CPackingList
        p.setDBAccess(dbAccess)
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Try
            Dim result As Boolean
            result = p.addExpToPacking(idexp, idpkg)
            dbAccess.transaction.Commit()
            Return result
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    ''' <summary>
    ''' Single-id overload: unlike the list version it starts no transaction of its own, so whatever
    ''' p.addExpToPacking writes is not grouped by this method.
    ''' </summary>
    Public Function addExpToPacking(idexp As Integer, idpkg As Integer) As Boolean
        Dim p As New CPackingList
        p.setDBAccess(dbAccess)
        dbAccess.openBase()
        Dim result As Boolean = p.addExpToPacking(idexp, idpkg)
        dbAccess.closeBase()
        Return result
    End Function

    Public Function removeExpFromPacking(idexp As Integer, idpkg As Integer) As Boolean
        Dim p As New CPackingList
        p.setDBAccess(dbAccess)
        dbAccess.openBase()
        Dim result As Boolean = p.removeExpFromPacking(idexp, idpkg)
        dbAccess.closeBase()
        Return result
    End Function

    Public Function getPackingListQuestionResult(idExp As Integer) As CPackingList.CPackingListQuestionResult
        Dim p As New CPackingList
        p.setDBAccess(dbAccess)
        dbAccess.openBase()
        Dim result As CPackingList.CPackingListQuestionResult = p.getPackingListQuestionResult(idExp)
        dbAccess.closeBase()
        Return result
    End Function

    ''' <summary>
    ''' The packing list comes from the caller and is rebound to this instance's dbAccess before
    ''' saving. Its save runs inside one transaction that is rolled back if it throws.
    ''' </summary>
    Public Sub savePackingList(packingList As CPackingList, iduser As Integer)
        packingList.setDBAccess(dbAccess)

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Try
            packingList.save(iduser)
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
    End Sub

    ''' <summary>
    ''' Creation runs in a transaction. The integer returned by creerPackingList is passed back only
    ''' after the commit succeeds.
    ''' </summary>
    Public Function creerPackingList(idexp As Integer, iduser As Integer) As Integer
        Dim p As New CPackingList

        p.setDBAccess(dbAccess)

        dbAccess.openBase()

        dbAccess.transaction = dbAccess.connection.BeginTransaction

        Try
            Dim result As Integer
            result = p.creerPackingList(idexp, iduser)
            dbAccess.transaction.Commit()
            Return result
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
    End Function

    Public Function IsPkgExistForExp(idExp As Integer) As Boolean
        Dim p As New CPackingList
        p.setDBAccess(dbAccess)
        dbAccess.openBase()
        Dim result As Boolean = p.IsPkgExistForExp(idExp)
        dbAccess.closeBase()
        Return result
    End Function

    ''' <summary>
    ''' The returned CPackingList still holds a reference to dbAccess, but the base is already
    ''' closed when the caller receives it.
    ''' </summary>
    Public Function getPackingListFromIDExp(idExp As Integer) As CPackingList
        Dim p As New CPackingList

        p.setDBAccess(dbAccess)

        dbAccess.openBase()

        p.loadFromIDExp(idExp)

        dbAccess.closeBase()

        Return p
    End Function

    Public Function getPackingListFromID(idPkg As Integer) As CPackingList
        Dim p As New CPackingList
        p.setDBAccess(dbAccess)
        dbAccess.openBase()
        p.loadFromID(idPkg)
        dbAccess.closeBase()

        Return p
    End Function

    Public Function getBarometreFromIDStore(idStore As Integer) As CBarometre
        ' CDelivery is bound with setAccesBD, whereas CPackingList uses setDBAccess; each business
        ' class has its own binding method.
        Dim delivery As New CDelivery
        delivery.setAccesBD(dbAccess)
        dbAccess.openBase()
        Dim result As CBarometre = delivery.getBarometreFromIDStore(idStore)
        dbAccess.closeBase()
        Return result
    End Function
    ''' <summary>
    ''' The typed dataset is returned wrapped in a CDatasetBinarySerializer rather than directly.
    ''' getOrderPreparation and getBordereau_Print follow the same pattern.
    ''' </summary>
    Public Function getPickingListView(idsCmdClient As IEnumerable(Of Integer)) As CDatasetBinarySerializer
        Dim delivery As New CDelivery
        delivery.setAccesBD(dbAccess)
        dbAccess.openBase()
        Dim result As dts_pickingListView = delivery.getPickingListView(idsCmdClient)
        dbAccess.closeBase()
        Return New CDatasetBinarySerializer(result)
    End Function

    Public Function getOrderPreparation(idsite As Integer) As CDatasetBinarySerializer
        Dim delivery As New CDelivery
        delivery.setAccesBD(dbAccess)
        dbAccess.openBase()
        Dim result As dts_orderPreparation = delivery.getOrderPreparation(idsite)
        dbAccess.closeBase()
        Return New CDatasetBinarySerializer(result)
    End Function

    ''' <summary>
    ''' When ligneFiltre is given, every row of its first table is copied into a list for
    ''' CDelivery.getListe. When it is Nothing, Nothing is passed on instead, so a supplied DataSet
    ''' must contain at least one table.
    ''' </summary>
    Public Function getListe(ByVal modeloading As eModeLoading, Optional ByVal ligneFiltre As DataSet = Nothing, Optional filtreManuel As String = "") As CListResult
        Dim ligneFiltreList As List(Of DataRow) = Nothing
        Dim delivery As New CDelivery
        dbAccess.openBase()

        If Not ligneFiltre Is Nothing Then
            ligneFiltreList = New List(Of DataRow)
            For Each ligne As DataRow In ligneFiltre.Tables(0).Rows
                ligneFiltreList.Add(ligne)
            Next
        End If

        dbAccess.openBase()
        delivery.setAccesBD(dbAccess)
        Dim result As CListResult = delivery.getListe(modeloading, ligneFiltreList, filtreManuel)
        dbAccess.closeBase()
        Return result
    End Function

    Public Function getBordereau_Print(ByVal idExpedition As Integer) As CDatasetBinarySerializer
        Dim delivery As New CDelivery
        ' getBordereau_Print takes no argument, so the expedition is chosen by setting
        ' IDExpedition before the call.
        delivery.IDExpedition = idExpedition
        delivery.setAccesBD(dbAccess)
        dbAccess.openBase()
        Dim result As DTS_Bordereau_print = delivery.getBordereau_Print()
        dbAccess.closeBase()
        Return New CDatasetBinarySerializer(result)
    End Function
    Public Function getTracabilityKit(idlgns As Integer) As CTracaResult_DN
        ' The traceability object receives its line id through the constructor and is bound to the
        ' base after the base is opened, then loads itself and is returned whole.
        Dim traca As CTracaResult_DN = New CTracaResult_DN(idlgns)
        dbAccess.openBase()
        traca.setDBAccess(dbAccess)
        traca.load()
        dbAccess.closeBase()
        Return traca
    End Function
    ''' <summary>
    ''' True when CDeleter2 can build a deletion process for the id, and false when load returns
    ''' Nothing. Like the other CDeleter2 methods it never touches this class's dbAccess.
    ''' </summary>
    Public Function useNewDelete(idRF As Integer) As Boolean
        Dim d As New CDeleter2(Of CDeleteDoc_DN)
        Dim p As CProcess = d.load(idRF)
        Return p IsNot Nothing
    End Function
    Public Function getElementsToDelete(ByVal idRF As Integer) As CProcess
        Dim d As New CDeleter2(Of CDeleteDoc_DN)
        Dim p As CProcess = d.load(idRF)
        Return p
    End Function

    ''' <summary>
    ''' Each element of idRFs is converted to Integer by the For Each. The result holds one entry
    ''' per id, in the same order, including Nothing entries where load finds no process.
    ''' </summary>
    Public Function getElementsToDelete(ByVal idRFs As System.Collections.ArrayList) As List(Of CProcess)
        Dim d As New CDeleter2(Of CDeleteDoc_DN)
        Dim result As New List(Of CProcess)
        For Each idRF As Integer In idRFs
            Dim p As CProcess = d.load(idRF)
            result.Add(p)
        Next
        Return result
    End Function

    Public Sub DeleteDocument(idDN As Integer)
        Dim d As New CDeleter2(Of CDeleteDoc_DN)
        d.delete(idDN)
    End Sub


    ''' <summary>
    ''' Récupère l'inspection par défaut de la livraison
    ''' </summary>
    Public Function getInspectionLignesListDefaut() As DataSet
        ' Reads only active inspections. A null NEUTRE is turned into 0 so callers always get a
        ' value in that column.
        Dim d As DataSet

        dbAccess.openBase()

        d = dbAccess.executeRequeteSelect("SELECT INSPECTIONS.IDINSPECTION, INSPECTIONS.LIBELLE, INSPECTIONS.VALEURDEF, ISNULL(INSPECTIONS.NEUTRE, 0) AS NEUTRE, ACTIF FROM INSPECTIONS where actif = 1", -1)

        dbAccess.closeBase()

        Return d
    End Function


    Public Function getInspectionLignesList(IDInspectionList As Integer) As DataSet
        Dim d As DataSet

        dbAccess.openBase()

        ' The WHERE on resultatinspections.idinspectionlist discards rows without a matching
        ' result. Only inspections that have a result in the given list come back, despite the
        ' LEFT JOIN.
        d = dbAccess.executeRequeteSelect("select inspections.idinspection, inspections.libelle, inspections.valeurdef, isnull(inspections.neutre, 0) as neutre from inspections left join resultatinspections on resultatinspections.idinspection = inspections.idinspection where resultatinspections.idinspectionlist = " & IDInspectionList & "", -1)

        dbAccess.closeBase()

        Return d
    End Function

    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim delivery As New CDelivery
        Dim d As New DataSet

        dbAccess.openBase()
        'Liste general des expedition
        delivery.setAccesBD(dbAccess)
        d = delivery.getListe(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return d
    End Function

    ''' <summary>
    ''' IDExpedition is set before getGeneralInfos runs, and the same CDelivery, now filled by that
    ''' call, is returned.
    ''' </summary>
    Public Function getGeneralInfos(ByVal IDExpedition As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CDelivery
        Dim delivery As New CDelivery
        delivery.IDExpedition = IDExpedition

        dbAccess.openBase()
        delivery.setAccesBD(dbAccess)

        delivery.getGeneralInfos(Spread, IDUser)

        dbAccess.closeBase()

        Return delivery
    End Function

    Public Function getInspectionListInfos(ByVal IDInspectionList As Integer) As CInspectionList
        Dim insp As New CInspectionList
        insp.IDInspectionList = IDInspectionList

        dbAccess.openBase()

        insp.setAccesBD(dbAccess)

        insp.getInfos("F"c)

        dbAccess.closeBase()

        Return insp
    End Function

    ''' <summary>
    ''' Each getInfosLignesFrom* method sets a different source-id field on a fresh CDelivery
    ''' (repair requisition here, then exchange, repair order, exchange order, work order,
    ''' reservation). It calls the matching loader and returns the Lignes array that loader fills.
    ''' </summary>
    Public Function getInfosLignesFromRepairRequisition(ByVal IDCmdClient As Integer, ByVal spread As String, iduser As Integer) As CLigneDelivery()
        Dim delivery As New CDelivery
        delivery.m_idRep_CmdClient = IDCmdClient

        dbAccess.openBase()
        delivery.setAccesBD(dbAccess)

        delivery.getInfosLigneFromRepairRequisition(spread, iduser)

        dbAccess.closeBase()

        Return delivery.Lignes
    End Function

    Public Function getInfosLignesFromExcClient(ByVal IDExcClient As Integer, ByVal spread As String, iduser As Integer) As CLigneDelivery()
        Dim delivery As New CDelivery
        delivery.m_idExc_CmdClient = IDExcClient

        dbAccess.openBase()
        delivery.setAccesBD(dbAccess)

        delivery.getInfosLigneFromExcClient(spread, iduser)

        dbAccess.closeBase()

        Return delivery.Lignes
    End Function

    Public Function getInfosLignesFromRepairOrder(ByVal IDCmdFour As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CLigneDelivery()
        Dim delivery As New CDelivery
        delivery.m_idRep_CmdFour = IDCmdFour

        dbAccess.openBase()
        delivery.setAccesBD(dbAccess)

        delivery.getInfosLigneFromRepairOrder(Spread, IDUser)

        dbAccess.closeBase()

        Return delivery.Lignes
    End Function

    Public Function getInfosLignesFromExchangeOrder(ByVal IDExcFour As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CLigneDelivery()
        Dim delivery As New CDelivery
        delivery.m_idExc_CmdFour = IDExcFour

        dbAccess.openBase()
        delivery.setAccesBD(dbAccess)

        delivery.getInfosLigneFromExchangeOrder(Spread, IDUser)

        dbAccess.closeBase()

        Return delivery.Lignes
    End Function

    ''' <summary>
    ''' renvoi les lignes de l'OT 
    ''' </summary>
    ''' <param name="nbKitToCreate">si fonction appellée depuis le Bon à produire, spécifie que le receipflow doit traiter nbKitToCreate kits</param>
    '''<param name="IDWo">ID de l'ot</param>
    ''' <param name="Spread">disposition des colonnes de la grille</param>
    Public Function getInfosLignesFromWorkOrder(ByVal nbKitToCreate As Integer, ByVal IDWo As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CLigneDelivery()
        ' nbKitToCreate is passed straight to the loader together with the work-order id.
        Dim delivery As New CDelivery
        delivery.m_idKit_WorkOrder = IDWo

        dbAccess.openBase()
        delivery.setAccesBD(dbAccess)

        delivery.getInfosLigneFromWorkOrder(nbKitToCreate, Spread, IDUser)

        dbAccess.closeBase()

        Return delivery.Lignes
    End Function

    Public Function getInfosLignesRese(ByVal IDCmdClient As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CLigneDelivery()
        Dim delivery As New CDelivery
        delivery.IDCmdClient = IDCmdClient

        dbAccess.openBase()
        delivery.setAccesBD(dbAccess)

        delivery.getInfosLigneRese(Spread, IDUser)

        dbAccess.closeBase()

        Return delivery.Lignes
    End Function

    ''' <summary>
    ''' Same pattern as the line loaders, but getInfosColis fills Colis, and that array is returned.
    ''' </summary>
    Public Function getInfosColis(ByVal IDExpedition As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CPackage()
        Dim delivery As New CDelivery
        delivery.IDExpedition = IDExpedition

        dbAccess.openBase()
        delivery.setAccesBD(dbAccess)

        delivery.getInfosColis(Spread, IDUser)

        dbAccess.closeBase()

        Return delivery.Colis
    End Function

    ''' <summary>
    ''' Only the PN ids drive the load; no expedition id is set on the CDelivery.
    ''' </summary>
    Public Function getPNInfos(ByVal IDPN As Integer()) As CLigneDelivery()
        Dim ligne As New CDelivery

        dbAccess.openBase()
        ligne.setAccesBD(dbAccess)

        ligne.getPNInfos(IDPN)

        dbAccess.closeBase()

        Return ligne.Lignes
    End Function


    Public Function save(ByVal expedition As CDelivery, ByRef IDNumDoc As Integer, ByVal IDUser As Integer, ByRef ListeDocAuto As Object(), ByVal SaveOnlyDN As Boolean) As Integer
        ' This object is never filled or returned; ListeDocAuto is handed to expedition.save and
        ' reaches the caller through ByRef.
        Dim m_listeDocAuto As New RSDelivery.Erreur
        dbAccess.openBase()

        dbAccess.transaction = dbAccess.connection.BeginTransaction
        expedition.setAccesBD(dbAccess)

        Try
            ' Runs before the save and inside the Try, so anything it throws rolls the transaction
            ' back and reaches the caller.
            expedition.IsSavingPossible()

            ' The returned id decides the outcome: for example 57 commits and returns 57, while 0
            ' or a negative value rolls back and is returned as is. IDNumDoc is copied back only
            ' when save returns normally.
            expedition.IDExpedition = expedition.save(IDUser, ListeDocAuto, SaveOnlyDN)
            IDNumDoc = expedition.IDNumDoc

            If expedition.IDExpedition > 0 Then
                dbAccess.transaction.Commit()
            Else
                dbAccess.transaction.Rollback()
            End If

        Catch exp As System.Data.DuplicateNameException
            dbAccess.transaction.Rollback()
            expedition.IDExpedition = 0
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        Return expedition.IDExpedition
    End Function

    ''' <summary>
    ''' Same commit and rollback rules as save, but it calls expedition.modify and has no SaveOnlyDN
    ''' flag.
    ''' </summary>
    Public Function modify(ByVal expedition As CDelivery, ByRef IDNumDoc As Integer, ByVal IDUser As Integer, ByRef ListeDocAuto As Object()) As Integer
        dbAccess.openBase()

        dbAccess.transaction = dbAccess.connection.BeginTransaction
        expedition.setAccesBD(dbAccess)

        Try
            expedition.IsSavingPossible()

            expedition.IDExpedition = expedition.modify(IDUser, ListeDocAuto)
            IDNumDoc = expedition.IDNumDoc

            If expedition.IDExpedition > 0 Then
                dbAccess.transaction.Commit()
            Else
                dbAccess.transaction.Rollback()
            End If

        Catch exp As System.Data.DuplicateNameException
            dbAccess.transaction.Rollback()
            expedition.IDExpedition = 0
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        Return expedition.IDExpedition
    End Function

    ''' <summary>
    ''' Supprime les expeditions
    ''' </summary>
    Public Function del(ByVal IDExpedition() As Integer) As Integer
        Dim delivery As CDelivery
        Dim erreur As Integer
        Dim m_itm As Integer
        Dim listeErreur As New System.Collections.ArrayList

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Tool.setAccesBD(dbAccess)

        Try
            ' An empty array gives an upper bound of -1, so the loop is skipped, the empty
            ' transaction is committed and 0 is returned.
            For i As Integer = 0 To IDExpedition.GetUpperBound(0)
                delivery = New CDelivery
                delivery.IDExpedition = IDExpedition(i)
                delivery.setAccesBD(dbAccess)
                ' del(True) returns the messages explaining why an expedition could not be
                ' deleted; Nothing or an empty list means no message to record.
                listeErreur = delivery.del(True)

                If Not listeErreur Is Nothing Then
                    If listeErreur.Count > 0 Then
                        ' Reads as "if erreur = 0". A session number is fetched only for the first
                        ' expedition that reports messages, and all later messages share it.
                        If Not erreur <> 0 Then
                            erreur = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If

                        For m_itm = 0 To listeErreur.Count - 1
                            ' Each message is stored with the session number and the expedition
                            ' id, with inner double quotes doubled so the text stays inside the
                            ' quoted literal. For example, messages for ids 10 and 11 under
                            ' session 5 produce rows (5, 10, …) and (5, 11, …).
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & erreur & ", " & IDExpedition(i) & ", """ & Replace(CStr(listeErreur(m_itm)), """", """""") & """)", -1)
                        Next
                    End If
                End If
            Next

            ' Deletions and the ERREUR rows describing failures are committed together. An
            ' exception anywhere rolls back both.
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        ' Returns 0 when no expedition reported a message, otherwise the negated session number,
        ' for example -5, which locates the rows in ERREUR.
        Return -erreur
    End Function


    Public Function getPrintInfosCheckList(ByVal IDExpedition As Integer) As DataSet
        Dim delivery As New CDelivery
        Dim d As New DataSet

        dbAccess.openBase()
        delivery.setAccesBD(dbAccess)
        d = delivery.getPrintInfosCheckList(IDExpedition)
        dbAccess.closeBase()

        Return d
    End Function

    Public Function getListeSites(ByVal IDUser As Integer, ByVal IDExpedition As Integer) As DataSet
        Dim delivery As New CDelivery
        Dim d As DataSet

        delivery.IDExpedition = IDExpedition

        dbAccess.openBase()
        delivery.setAccesBD(dbAccess)
        d = delivery.getListeSites(IDUser)
        dbAccess.closeBase()

        Return d
    End Function

    Public Function getStock(ByVal IDSite As Integer, ByVal IDPN As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        Dim delivery As New CDelivery
        Dim d As DataSet

        dbAccess.openBase()
        delivery.setAccesBD(dbAccess)
        d = delivery.getStock(IDSite, IDPN, Spread, IDUser)
        dbAccess.closeBase()

        Return d
    End Function

    Public Function getInfosPNStock(ByVal IDLgnE As Integer) As CLigneDelivery
        Dim lgn As New CLigneDelivery

        dbAccess.openBase()
        ' The line id is set after the base is opened but before binding and loading;
        ' getInfosPNStock fills this same CLigneDelivery, which is returned.
        lgn.IDLigneEntree = IDLgnE

        lgn.setAccesBD(dbAccess)

        lgn.getInfosPNStock()

        dbAccess.closeBase()

        Return lgn
    End Function

    Public Function generateInvoice(ByVal IDExpedition As Integer, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()

        dbAccess.transaction = dbAccess.connection.BeginTransaction

        Dim delivery As New CDelivery
        delivery.IDExpedition = IDExpedition
        delivery.setAccesBD(dbAccess)


        Try
            ' Assigning to the function name sets the return value. It is returned only if the
            ' commit that follows succeeds.
            generateInvoice = delivery.GenerateInvoice(IDUser)
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

    End Function

    ''' <summary>
    ''' Applies the same shipping details to every id in idDelivery within one transaction, so a
    ''' failure on any of them leaves none changed.
    ''' </summary>
    Public Sub ChangeShippingDetails(ByVal idDelivery() As Integer, ByVal Awb As String, ByVal OptionDate As DateTime, ByVal DocExport As String, ByVal DateExport As Date, ByVal idUser As Integer, ByVal DeliveryOpt As Integer, ByVal ReadyToShipDate As Date)
        Dim delivery As New CDelivery
        dbAccess.openBase()

        dbAccess.transaction = dbAccess.connection.BeginTransaction
        delivery.setAccesBD(dbAccess)

        Try
            delivery.ChangeShippingDetails(idDelivery, Awb, OptionDate, DocExport, DateExport, idUser, DeliveryOpt, ReadyToShipDate)
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
    End Sub

    Public Function IsDNFromRequisitionIntersiteWithDS(IDCmdClient As Integer) As Boolean
        dbAccess.openBase()

        ' Yields 1 when at least one line of the client order comes from an origin line flagged
        ' DROPSHIPMENT = 1, else 0. Lines without an origin drop out through IDLGNORIGINE <> 0 and
        ' the filter on the joined row.
        Dim m_requete As String = "SELECT case when isnull(count(LGNCMDCLIENT.IDLGNCMDCLIENT),0)=0 then 0 else 1 end "
        m_requete += "FROM LGNCMDCLIENT "
        m_requete += "LEFT JOIN LGNCMDCLIENT AS LGNCMDCLIENTORIGINE ON LGNCMDCLIENTORIGINE.IDLGNCMDCLIENT=LGNCMDCLIENT.IDLGNORIGINE "
        m_requete += "WHERE LGNCMDCLIENT.IDCMDCLIENT=" & IDCmdClient & " AND "
        m_requete += "LGNCMDCLIENT.IDLGNORIGINE <> 0 AND LGNCMDCLIENTORIGINE.DROPSHIPMENT = 1"

        ' The single 0/1 value is converted to Boolean: 1 gives True and 0 gives False.
        Dim result As Boolean = dbAccess.executeRequeteSelectUnique(m_requete, -1)
        dbAccess.closeBase()
        Return result
    End Function

    Public Function GetQteARecevoirIntersite(IDExpedition As Integer)
        dbAccess.openBase()
        Dim qteARecevoir As Integer
        Dim requete As String = "select QTEUOMBASE_ARECEVOIR from VLGNS_QTERECUE_INTERSITE where IDEXP= " & IDExpedition & ""
        ' The single value from the intersite view is converted to Integer before being returned.
        qteARecevoir = dbAccess.executeRequeteSelectUnique(requete, -1)
        dbAccess.closeBase()
        Return qteARecevoir
    End Function

    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

#Region "Class Error"
    ''' <summary>
    ''' Serializable allows instances to be carried through .NET serialization together with the
    ''' DescriptionDocAuto arrays they hold.
    ''' </summary>
    <System.Serializable()> _
    Public Class Erreur
        Public m_id As Integer
        Public m_docAutoList() As RSReceipt.DescriptionDocAuto

        ''' <summary>
        ''' Appends copies of docListe's entries after the existing ones. For example, with 3
        ''' entries (max = 2) and 2 new ones, the array is resized to upper bound 4 and slots 3 and
        ''' 4 are filled. When the list starts as Nothing, max stays -1 and the new items take slots
        ''' 0 onward.
        ''' </summary>
        Public Sub AddFromList(ByRef docListe() As RSReceipt.DescriptionDocAuto)
            Dim max As Integer = -1

            If m_docAutoList IsNot Nothing Then
                max = m_docAutoList.GetUpperBound(0)
            End If

            ReDim Preserve m_docAutoList(max + docListe.GetLength(0))

            For i As Integer = 0 To docListe.GetUpperBound(0)
                ' A new DescriptionDocAuto is created and only m_numero and m_typeDocAuto are
                ' copied, so later changes to the caller's objects do not reach this list.
                m_docAutoList(max + 1 + i) = New RSReceipt.DescriptionDocAuto
                m_docAutoList(max + 1 + i).m_numero = docListe(i).m_numero
                m_docAutoList(max + 1 + i).m_typeDocAuto = docListe(i).m_typeDocAuto
            Next

        End Sub

        ''' <summary>
        ''' Grows the array by exactly one slot, creating it with a single slot when it is still
        ''' Nothing. The last slot then receives a copy of newDescr's number and type.
        ''' </summary>
        Public Sub AddNewDocAuto(ByRef newDescr As RSReceipt.DescriptionDocAuto)
            If m_docAutoList Is Nothing Then
                ReDim m_docAutoList(0)
            Else
                ReDim Preserve m_docAutoList(m_docAutoList.GetUpperBound(0) + 1)
            End If

            m_docAutoList(m_docAutoList.GetUpperBound(0)) = New RSReceipt.DescriptionDocAuto
            m_docAutoList(m_docAutoList.GetUpperBound(0)).m_numero = newDescr.m_numero
            m_docAutoList(m_docAutoList.GetUpperBound(0)).m_typeDocAuto = newDescr.m_typeDocAuto

        End Sub

        Public Sub New()

        End Sub
    End Class
#End Region

End Class
