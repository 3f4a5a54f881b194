' Exposes site (third-party) data operations as a service derived from RSSPM, with each public
' method opening the shared dbAccess connection, handing it to a CSite object (or running SQL
' directly), and closing it again. Read methods call setAccesBD and openBase, delegate to a CSite
' method, then call closeBase. Write methods start a transaction on dbAccess.connection, commit on
' success, and roll back and rethrow on failure. save and modify instead turn a
' DuplicateNameException into a -1 result. The dbAccess and Tool fields are shared by every call
' on an instance, so calls on one instance use the same connection and transaction slot.
Imports DRADEREX_DBTools
Imports DRADEREX_RemotingProvider
Imports TalvoVia.Third
Public Class RSSite
    Inherits RSSPM
    ''' <summary>
    ''' Connection wrapper shared by all methods; each method opens it on entry and closes it before
    ''' returning.
    ''' </summary>
    Dim dbAccess As New DRADEREX_DBTools.CDBAccess
    ''' <summary>
    ''' Used only by del, to allocate a session id for the ERREUR table.
    ''' </summary>
    Dim Tool As New CTools

    ''' <summary>
    ''' Delegates to CSite and closes the connection in Finally even when the query throws. The
    ''' result is cast to dts_getOutletInventory and wrapped in a CDatasetBinarySerializer for the
    ''' caller; if the query throws, the exception propagates and no serializer is built.
    ''' </summary>
    Public Function getStockInventoryBySite(ByVal idsite As Integer, ByVal flagOnlyAccount As Boolean, ByVal dateInventaire As DateTime) As CDatasetBinarySerializer
        Dim site As New TalvoVia.Third.CSite
        site.setAccesBD(dbAccess)
        dbAccess.openBase()
        Dim dtsResult As dts_getOutletInventory = Nothing
        Try
            dtsResult = CType(site.getStockInventoryBySite(idsite, flagOnlyAccount, dateInventaire), dts_getOutletInventory)
        Finally
            dbAccess.closeBase()
        End Try
        Return New CDatasetBinarySerializer(dtsResult)
    End Function

    ''' <summary>
    ''' Same pattern as getStockInventoryBySite, but keyed by store and without the account-only
    ''' flag.
    ''' </summary>
    Public Function getStockInventoryByStore(ByVal idstore As Integer, ByVal dateInventaire As DateTime) As CDatasetBinarySerializer
        Dim site As New TalvoVia.Third.CSite
        site.setAccesBD(dbAccess)
        dbAccess.openBase()
        Dim dtsResult As dts_getOutletInventory = Nothing
        Try
            dtsResult = CType(site.getStockInventoryByStore(idstore, dateInventaire), dts_getOutletInventory)
        Finally
            dbAccess.closeBase()
        End Try
        Return New CDatasetBinarySerializer(dtsResult)
    End Function

    ''' <summary>
    ''' Replaces the whole compensationrate table with the rows of the first table in dts: it
    ''' deletes everything, then inserts row by row in one transaction. Any failure rolls back, so
    ''' the previous rows survive. An empty table leaves compensationrate empty after commit.
    ''' </summary>
    Public Sub saveCompensations(ByVal dts As DataSet)
        Dim req As String = "delete from compensationrate"
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Try
        dbAccess.executeRequeteAction(req, -1)
        Dim strMC As String
        For Each dtr As DataRow In dts.Tables(0).Rows
            ' A DBNull mode is written as the SQL literal null; any other value goes through CLng
            ' first.
            strMC = "null"
            If Not TypeOf dtr("IDMODECOMPENSATION") Is System.DBNull Then strMC = CStr(CLng(dtr("IDMODECOMPENSATION")))
            ' Column order is distributor, depot, rate, mode. TAUX is formatted with the invariant
            ' culture so the decimal separator is always a dot, e.g. 0.15 becomes "0.15", never
            ' "0,15". The rate is stored as received, while getCompensationRate returns it
            ' multiplied by 100.
            req = "insert into compensationrate values (" & CLng(dtr("IDTIERS_DISTRIBUTOR")) & ", " & CLng(dtr("IDTIERS_DEPOT")) & ", " & CDec(dtr("TAUX")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & strMC & ")"
            dbAccess.executeRequeteAction(req, -1)
        Next
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
    End Sub

    ''' <summary>
    ''' Returns one row per distributor site (isdistributor = 1) and per depot linked to it by a
    ''' relation of type 'D'. Left joins keep distributors that have no depot or no stored rate. A
    ''' missing rate shows as 0, and a stored rate is multiplied by 100, e.g. 0.15 is returned as
    ''' 15.
    ''' </summary>
    Public Function getCompensationRate() As DataSet
        Dim req As String = "select i.idtiers ,r.idtiers2 as idtiers_depot,t.code ,t.nom ,isnull(c.taux,0)*100 as taux  ,c.idmodecompensation from infossite i  " & _
                            "left join tiers t on t.idtiers = i.idtiers  " & _
                            "left join relationtiers r on r.idtiers1 = i.idtiers and r.type = 'D' " & _
                            "left join compensationrate c on c.idtiers_distributor = i.idtiers and c.idtiers_depot=r.idtiers2 where i.isdistributor = 1"
        dbAccess.openBase()
        Dim dts As DataSet = dbAccess.executeRequeteSelect(req, -1)
        dbAccess.closeBase()
        Return dts
    End Function

    ''' <summary>
    ''' Reads every row of exclusivite_client without a filter.
    ''' </summary>
    Public Function getExclusiviteClientList() As DataSet
        dbAccess.openBase()
        Dim dts As DataSet = dbAccess.executeRequeteSelect("select * from exclusivite_client", -1)
        dbAccess.closeBase()
        Return dts
    End Function
    ''' <summary>
    ''' Same delete-then-reinsert pattern as saveCompensations, with customer and outlet ids. A
    ''' failure rolls back and keeps the old pairs.
    ''' </summary>
    Public Sub saveCustomerExclusivite(ByVal dts As DataSet)
        Dim req As String = "delete from exclusivite_client"
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Try
        dbAccess.executeRequeteAction(req, -1)
        For Each dtr As DataRow In dts.Tables(0).Rows
            req = "insert into exclusivite_client values (" & CLng(dtr("IDTIERS_CUSTOMER")) & ", " & CLng(dtr("IDTIERS_OUTLET")) & ")"
            dbAccess.executeRequeteAction(req, -1)
        Next
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
    End Sub
    ''' <summary>
    ''' Uses the shared CSite.getInfosPrint, which takes the connection as an argument instead of
    ''' through setAccesBD.
    ''' </summary>
    Public Function getInfosPrint(ByVal idtiers As Integer) As DTS_Infossite_Print
        dbAccess.openBase()
        Dim dts As DTS_Infossite_Print = CSite.getInfosPrint(dbAccess, idtiers)
        dbAccess.closeBase()
        Return dts
    End Function
    ''' <summary>
    ''' IDTiers must be set before getBankAndAccount runs, because the CSite instance carries the
    ''' outlet id.
    ''' </summary>
    Public Function getBankAndAccount(ByVal idOutlet As Integer) As CSite.CBankAndOutlet
        Dim tmpSite As New CSite
        Dim res As CSite.CBankAndOutlet
        tmpSite.IDTiers = idOutlet
        tmpSite.setAccesBD(dbAccess)
        dbAccess.openBase()
        res = tmpSite.getBankAndAccount()
        dbAccess.closeBase()
        Return res
    End Function

    ''' <summary>
    ''' The transaction is started before setAccesBD, so the CSite sees dbAccess with its
    ''' transaction already set. Commit or rollback covers everything saveBankAndOutlet writes.
    ''' </summary>
    Public Sub saveBankAndOutlet(ByVal infos As CSite.CBankAndOutlet, ByVal idSite As Integer, ByVal iduser As Integer)
        Dim tmp As New CSite
        tmp.IDTiers = idSite
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        tmp.setAccesBD(dbAccess)

        Try
            tmp.saveBankAndOutlet(infos, iduser)
            dbAccess.transaction.Commit()

        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try


    End Sub
    ''' <summary>
    ''' Sets the outlet id on a fresh CSite, then returns its print coordinates while the connection
    ''' is open.
    ''' </summary>
    Public Function getCoordOutletForPrint(ByVal idTiers As Integer) As DTS_CoordOutletForPrint
        Dim outlet As New CSite
        Dim res As DTS_CoordOutletForPrint
        outlet.IDTiers = idTiers
        outlet.setAccesBD(dbAccess)
        dbAccess.openBase()
        res = outlet.getCoordOutletForPrint
        dbAccess.closeBase()
        Return res
    End Function

    ''' <summary>
    ''' Passes the list parameters straight through to CSite.getListe.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim tiers As New CSite
        Dim dts As New DataSet

        dbAccess.openBase()
        tiers.setAccesBD(dbAccess)
        dts = tiers.getListe(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return dts
    End Function

    ''' <summary>
    ''' withDistributor defaults to True. The dataset created here is replaced by the one
    ''' getListeWPF returns.
    ''' </summary>
    Public Function getListeComboWPF(Optional ByVal withDistributor As Boolean = True) As dts_sites_wpf
        Dim TiersLocal As New CSite
        Dim dts As New dts_sites_wpf

        dbAccess.openBase()
        TiersLocal.setAccesBD(dbAccess)
        dts = TiersLocal.getListeWPF(withDistributor)
        dbAccess.closeBase()

        Return dts
    End Function
    ''' <summary>
    ''' Untyped counterpart of getListeComboWPF, using the CSite.getListe overload that takes only
    ''' withDistributor.
    ''' </summary>
    Public Function getListeCombo(Optional ByVal withDistributor As Boolean = True) As DataSet
        Dim TiersLocal As New CSite
        Dim dts As New DataSet

        dbAccess.openBase()
        TiersLocal.setAccesBD(dbAccess)
        dts = TiersLocal.getListe(withDistributor)
        dbAccess.closeBase()

        Return dts
    End Function

    ''' <summary>
    ''' Returns the CSite object itself, filled in by getGeneralInfos, instead of a dataset.
    ''' </summary>
    Public Function getGeneralInfos(ByVal IDTiers As Integer) As CSite
        Dim Site As New CSite

        Site.IDTiers = IDTiers
        dbAccess.openBase()
        Site.setAccesBD(dbAccess)
        Site.getGeneralInfos()
        dbAccess.closeBase()

        Return Site
    End Function

    ''' <summary>
    ''' 'F' loads billing coordinates into CoordFact, and 'L' loads delivery coordinates into
    ''' CoordLiv. Any other TypeCoord runs no query and the function returns Nothing.
    ''' </summary>
    Public Function getInfosCoord(ByVal IDTiers As Integer, ByVal TypeCoord As Char, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CCoordonnees()
        Dim Site As New CSite

        Site.IDTiers = IDTiers
        dbAccess.openBase()
        Site.setAccesBD(dbAccess)

        If TypeCoord = "F" Then
            Site.CoordFact = Site.getInfosCoord(TypeCoord, Spread, Filtre, IDUser, DisplayAll)
        End If
        If TypeCoord = "L" Then
            Site.CoordLiv = Site.getInfosCoord(TypeCoord, Spread, Filtre, IDUser, DisplayAll)
        End If
        dbAccess.closeBase()

        If TypeCoord = "F" Then
            Return Site.CoordFact
        ElseIf TypeCoord = "L" Then
            Return Site.CoordLiv
        End If
    End Function

    ''' <summary>
    ''' getInfosContact fills Site.Contact, which is read after the connection is closed.
    ''' </summary>
    Public Function getInfosContact(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CContact()
        Dim Site As New CSite

        Site.IDTiers = IDTiers
        dbAccess.openBase()
        Site.setAccesBD(dbAccess)
        Site.getInfosContact(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Site.Contact
    End Function

    ''' <summary>
    ''' Returns the combined list of sites and depots from CSite with no filter.
    ''' </summary>
    Public Function getListeSitesEtDepots() As DataSet
        Dim TiersLocal As New CSite
        Dim dts As New DataSet

        dbAccess.openBase()
        TiersLocal.setAccesBD(dbAccess)
        dts = TiersLocal.getListeSitesEtDepots()
        dbAccess.closeBase()

        Return dts
    End Function

    ''' <summary>
    ''' Lists the depots of the given site, passing IDUser through to CSite.
    ''' </summary>
    Public Function getListeDepots(ByVal IDTiers As Integer, ByVal IDUser As Integer) As DataSet
        Dim TiersLocal As New CSite
        Dim dts As DataSet

        TiersLocal.IDTiers = IDTiers
        dbAccess.openBase()
        TiersLocal.setAccesBD(dbAccess)
        dts = TiersLocal.getListeDepots(IDUser)
        dbAccess.closeBase()

        Return dts
    End Function

    ''' <summary>
    ''' getInfosDepots fills Site.Depots, which is returned as an SStore array.
    ''' </summary>
    Public Function getInfosDepots(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CSite.SStore()
        Dim Site As New CSite

        Site.IDTiers = IDTiers
        dbAccess.openBase()
        Site.setAccesBD(dbAccess)
        Site.getInfosDepots(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Site.Depots
    End Function

    ''' <summary>
    ''' getInfosLicences fills Site.Licences, which is returned as an SLicence array.
    ''' </summary>
    Public Function getInfosLicences(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CSite.SLicence()
        Dim Site As New CSite

        Site.IDTiers = IDTiers
        dbAccess.openBase()
        Site.setAccesBD(dbAccess)
        Site.getInfosLicences(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Site.Licences
    End Function

    Public Function getListeLicenceImportPossible(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim Site As New CSite
        Dim dts As DataSet

        Site.IDTiers = IDTiers
        dbAccess.openBase()
        Site.setAccesBD(dbAccess)
        dts = Site.getListeLicenceImportPossible(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return dts
    End Function

    ''' <summary>
    ''' Stock details for one reference at the given site.
    ''' </summary>
    Public Function getDetailsStock(ByVal IDTiers As Integer, ByVal IDRef As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim Site As New CSite
        Dim dts As DataSet

        Site.IDTiers = IDTiers
        dbAccess.openBase()
        Site.setAccesBD(dbAccess)
        dts = Site.getDetailsStock(IDRef, Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return dts
    End Function

    ''' <summary>
    ''' Returns the IDTiers that site.save leaves on the object, such as a new id. A
    ''' DuplicateNameException is not rethrown: the transaction is rolled back and -1 is returned.
    ''' </summary>
    Public Function save(ByVal site As CSite, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        site.setAccesBD(dbAccess)
        Try
            site.save(IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            site.IDTiers = -1

        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        Return site.IDTiers
    End Function

    ''' <summary>
    ''' Deletes each id with its own CSite, all inside one transaction. Messages returned by
    ''' CSite.del are logged in ERREUR under one session id, allocated on the first message. The
    ''' return is -idSession: 0 means no messages, and a session of 42 returns -42. The transaction
    ''' commits even when messages are logged. Any exception rolls back every deletion and log row.
    ''' </summary>
    Public Function del(ByVal IDTiers() As Integer) As Integer
        Dim idSession As Integer
        Dim lsMessage As New ArrayList
        Dim i, j As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Tool.setAccesBD(dbAccess)

        Try
            ' For an empty array GetUpperBound(0) is -1, so the loop is skipped and 0 is returned
            ' after an empty commit.
            For i = 0 To IDTiers.GetUpperBound(0)
                Dim site As New CSite
                site.IDTiers = IDTiers(i)
                site.setAccesBD(dbAccess)
                lsMessage = site.del()
                If Not lsMessage Is Nothing Then
                    If lsMessage.Count > 0 Then
                        If idSession = 0 Then
                            idSession = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If
                        For j = 0 To lsMessage.Count - 1
                            ' Each message is enclosed in double quotes with embedded quotes
                            ' doubled, so a"b is written as "a""b".
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) " & "VALUES(" & idSession & ", " & IDTiers(i) & ", " & Chr(34) & Replace(CStr(lsMessage(j)), Chr(34), Chr(34) & Chr(34)) & Chr(34) & ")", -1)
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

        Return -idSession
    End Function

    ''' <summary>
    ''' Returns 0 after a successful modify, and -1 when a DuplicateNameException was rolled back.
    ''' Other exceptions are rethrown after rollback.
    ''' </summary>
    Public Function modify(ByVal site As CSite, ByVal IDUser As Integer) As Integer
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        site.setAccesBD(dbAccess)
        Dim errorDuplicate As Integer
        Try
            site.modify(IDUser)
            dbAccess.transaction.Commit()
        Catch ex As DuplicateNameException
            dbAccess.transaction.Rollback()
            errorDuplicate = -1
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
        Return errorDuplicate
    End Function

    ''' <summary>
    ''' The site id goes into IDTiers, and the PN id and spread go to getPNHistory.
    ''' </summary>
    Public Function getPNHistory(ByVal IDPN As Integer, ByVal IDSite As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        Dim Site As New CSite
        Dim dts As DataSet

        Site.IDTiers = IDSite
        dbAccess.openBase()
        Site.setAccesBD(dbAccess)
        dts = Site.getPNHistory(IDPN, Spread, IDUser)
        dbAccess.closeBase()

        Return dts
    End Function
   
    ''' <summary>
    ''' Returns whatever ToString gives; unless a base class overrides ToString, that is the full
    ''' type name.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function
End Class
