' Serves vendor (supplier) data to callers by wrapping TalvoVia.Third.CVendor: most methods create
' a CVendor, hand it the class's CDBAccess through setAccesBD, open the base, make one call and
' close the base before returning. Reads return a DataSet, typed arrays filled on the CVendor, or
' a dataset wrapped in CDatasetBinarySerializer after the connection is closed. The write methods
' updatePriceList, save, del, modify and DuplicateToCustomer start a transaction on the open
' connection, commit on success and roll back on failure. del and DuplicateToCustomer record
' per-vendor problems as rows of the ERREUR table under one session id and return that id negated.
' openBase must run before BeginTransaction, because the transaction is taken from
' dbAccess.connection.
Imports AMS_DBTools
Imports System.Data.SqlClient
Imports AMS_BCE_RatesReader
Imports System.Diagnostics

Public Class RSVendor
    Inherits RSSPM
    ''' <summary>
    ''' One CDBAccess shared by the methods of this instance. Each method opens and closes it, and
    ''' CVendor objects receive it through setAccesBD. Write methods store their transaction on
    ''' dbAccess.transaction, the same object the CVendor holds.
    ''' </summary>
    Private dbAccess As New CDBAccess
    ''' <summary>
    ''' Used only by del and DuplicateToCustomer, to draw a new error session id from ERREUR.
    ''' </summary>
    Private Tool As New CTools

    ''' <summary>
    ''' Hands the typed dataset to CVendor and returns its ArrayList as is; no transaction is opened
    ''' here, unlike the other write methods.
    ''' </summary>
    Public Function saveVendorCertifications(ByVal dts As dts_vendorCertifications, ByVal iduser As Integer) As ArrayList
        Dim _result As ArrayList
        Dim _svr As New TalvoVia.Third.CVendor
        _svr.setAccesBD(Me.dbAccess)
        dbAccess.openBase()
        _result = _svr.saveVendorCertifications(dts, iduser)
        dbAccess.closeBase()
        Return _result
    End Function

    ''' <summary>
    ''' closeBase sits in Finally so a failed read still closes the base. The dataset is serialized
    ''' only after the close, so the wrapping needs no connection.
    ''' </summary>
    Public Function getVendorCertifications() As CDatasetBinarySerializer
        Dim _bin As CDatasetBinarySerializer
        Dim _dts As dts_vendorCertifications
        Dim _svr As New TalvoVia.Third.CVendor
        _svr.setAccesBD(Me.dbAccess)
        dbAccess.openBase()
        Try
            _dts = _svr.getVendorCertifications
        Finally
            dbAccess.closeBase()
        End Try
        _bin = New CDatasetBinarySerializer(_dts)
        Return _bin
    End Function

    ''' <summary>
    ''' Returns the dictionary built by CVendor from the list of ids unchanged.
    ''' </summary>
    Public Function getCertifFromIDPrixCat(ByVal idPrixCat As List(Of Integer)) As Dictionary(Of Integer, CCert)
        Dim _list As Dictionary(Of Integer, CCert)
        Dim _svr As New TalvoVia.Third.CVendor
        _svr.setAccesBD(Me.dbAccess)
        dbAccess.openBase()
        _list = _svr.getCertifFromIDPrixCat(idPrixCat)
        dbAccess.closeBase()
        Return _list
    End Function

    Public Function saveSupplierLeadtimeAnalysis(ByVal idUser As Integer, ByVal dts As dts_stat_supplier_delay) As ArrayList
        Dim _res As ArrayList
        Dim _svr As New TalvoVia.Third.CVendor
        _svr.setAccesBD(Me.dbAccess)
        dbAccess.openBase()
        _res = _svr.saveSupplierLeadtimeAnalysis(idUser, dts)
        dbAccess.closeBase()
        Return _res
    End Function

    ''' <summary>
    ''' Detail variant: filters on one vendor as well as dates, site and criticality, and returns
    ''' rows of dts_stat_supplier_delay.
    ''' </summary>
    Public Function getSupplierLeadtimeAnalysisDetail(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idSite As Integer, ByVal idVendor As Integer, ByVal idcriticite As Integer) As CDatasetBinarySerializer
        Dim _bin As CDatasetBinarySerializer
        Dim _dts As dts_stat_supplier_delay
        Dim _server As New TalvoVia.Third.CVendor
        _server.setAccesBD(dbAccess)
        dbAccess.openBase()
        _dts = _server.getSupplierLeadtimeAnalysisDetail(dateDebut, dateFin, idSite, idVendor, idcriticite)
        dbAccess.closeBase()
        _bin = New CDatasetBinarySerializer(_dts)

        Return _bin
    End Function

    ''' <summary>
    ''' Aggregate variant: the same filters without a vendor, typed as dts_stat_supplier_delay_stat.
    ''' </summary>
    Public Function getSupplierLeadtimeAnalysis(ByVal dateDebut As Date, ByVal dateFin As Date, ByVal idSite As Integer, ByVal idcriticite As Integer) As CDatasetBinarySerializer
        Dim _bin As CDatasetBinarySerializer
        Dim _dts As dts_stat_supplier_delay_stat
        Dim _server As New TalvoVia.Third.CVendor
        _server.setAccesBD(dbAccess)
        dbAccess.openBase()
        _dts = _server.getSupplierLeadtimeAnalysis(dateDebut, dateFin, idSite, idcriticite)
        dbAccess.closeBase()
        _bin = New CDatasetBinarySerializer(_dts)

        Return _bin
    End Function

    ''' <summary>
    ''' Prices arrive serialized and are decoded into dts_priceList inside the transaction. The
    ''' whole update therefore commits or rolls back as one unit, and any exception is rethrown
    ''' after the rollback. replaceExisting and certif are passed through to CVendor untouched.
    ''' </summary>
    Public Function updatePriceList(ByVal idtiers As Integer, ByVal prices As CDatasetBinarySerializer, ByVal replaceExisting As Boolean, ByVal iduser As Integer, ByVal certif As TalvoVia.CCert) As CPriceList_Result
        Dim _result As CPriceList_Result
        Dim _server As New TalvoVia.Third.CVendor
        _server.setAccesBD(dbAccess)

        dbAccess.openBase()

        ' Must follow openBase, because the transaction is taken from the open connection. It is
        ' stored on the shared dbAccess, which the CVendor also holds.
        dbAccess.transaction = dbAccess.connection.BeginTransaction

        Try

            Dim _dtsPricesList As New dts_priceList
            prices.ReadDataIntoDataSet(_dtsPricesList)


            ' The timing only feeds Debug.WriteLine, whose calls are compiled into debug builds
            ' only; it has no effect on the result.
            Dim _timerLinks As New Stopwatch
            _timerLinks.Start()
            _result = _server.updatePriceList(idtiers, _dtsPricesList, replaceExisting, iduser, certif)
            _timerLinks.Stop()

            Debug.WriteLine("apres CVendor.updatepriceList :")
            Debug.WriteLine("-- " & _timerLinks.Elapsed.TotalMilliseconds)

            dbAccess.transaction.Commit()

        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
        Return _result
    End Function

    ''' <summary>
    ''' The union returns the part's base unit from ref.iduombase flagged 1, followed by the extra
    ''' units listed in uompn flagged 0. Example: base unit 5 and extra units 7 and 9 give rows
    ''' (5,…,1), (7,…,0), (9,…,0). UNION removes duplicate rows, but a unit that is both base and
    ''' extra still appears twice, because its flag differs. CVendor runs the text it is given.
    ''' </summary>
    Public Function getListeUomDuPN(ByVal idPN As Integer) As DataSet
        Dim dts As DataSet
        Dim request As String = _
        "(select ref.iduombase as iduom, uom.libelle,1 as uombase  from ref left join uom on uom.iduom = ref.iduombase" & _
        " where idref = " & idPN & ") " & _
        "union" & _
        "(select uompn.iduom, uom.libelle , 0" & _
        " from uompn left join uom on uompn.iduom = uom.iduom where idref = " & idPN & ") "

        Dim server As New TalvoVia.Third.CVendor()
        dts = New DataSet()
        dbAccess.openBase()
        server.setAccesBD(dbAccess)
        dts = server.getListeUomDuPN(idPN, request)
        dbAccess.closeBase()
        Return dts

    End Function


    ''' <summary>
    ''' Uses its own CDBAccess rather than the shared field. isnull turns a missing siteweb value
    ''' into an empty string instead of DBNull.
    ''' </summary>
    Public Function getWebSite(ByVal idTiers As Integer) As String
        Dim request As String = "select isnull(siteweb, '') as siteweb from infosfour where idTiers = " & idTiers
        Dim dba As New CDBAccess
        Dim res As String

        dba.openBase()
        Try
            res = dba.executeRequeteSelectUnique(request, -1)
        Finally
            dba.closeBase()
        End Try

        Return res

    End Function

    ''' <summary>
    ''' Picks the info table (infosFour or infosClient) whose rows make up the cached third-party
    ''' list.
    ''' </summary>
    Enum typeCache
        Vendor
        Customer
    End Enum

    ''' <summary>
    ''' Cache check on a string. The newest date of the info table is read and converted with
    ''' ToString on the server. If it equals the caller's dateCache, Nothing is returned and the
    ''' caller keeps its list. Otherwise dateCache is updated ByRef and the full list is returned. A
    ''' dateCache of Nothing always loads.
    ''' </summary>
    Public Function getSimpleListeV60(ByRef dateCache As String, ByVal type As typeCache) As DataSet
        Dim requestDate As String = "select top 1 date from $TABLE$ order by date desc"
        ' The right join yields one row per row of the info table; the tiers columns stay null
        ' where no tiers row matches. Results are ordered by code, then by name.
        Dim requestData As String = "select tiers.idtiers, tiers.nom, tiers.code from tiers right join $TABLE$ on $TABLE$.idtiers = tiers.idtiers order by tiers.code, tiers.nom"

        Dim dateServeur As Date
        Dim Table As String


        Select Case type
            Case typeCache.Vendor
                Table = "infosFour"
            Case typeCache.Customer
                Table = "infosClient"
            Case Else
                Throw New Exception("WSVendor.getSimpleList: type inconnu")
        End Select

        ' Replace substitutes every placeholder, including all three in requestData.
        requestDate = requestDate.Replace("$TABLE$", Table)
        requestData = requestData.Replace("$TABLE$", Table)

        dbAccess.openBase()
        Try
            dateServeur = dbAccess.executeRequeteSelectUnique(requestDate, -1)
        Finally
            dbAccess.closeBase()
        End Try

        ' Only equality counts here. Any change of the newest date reloads the list, whether later
        ' or earlier, and the text depends on the server's date format.
        If dateCache <> Nothing AndAlso dateCache = dateServeur.ToString() Then
            Return Nothing
        Else
            dbAccess.openBase()
            dateCache = dateServeur.ToString()
            Dim dts As DataSet = dbAccess.executeRequeteSelect(requestData, -1)
            dbAccess.closeBase()

            Return dts
        End If

    End Function

    ''' <summary>
    ''' Same flow as getSimpleListeV60, but on Date values, with the test dateCache &gt;=
    ''' dateServeur. Example: with a cached time of 10:00, a newest row at 09:30 returns Nothing. A
    ''' newest row at 10:05 reloads the list and sets dateCache to 10:05. A default Date equals
    ''' Nothing, so it always loads.
    ''' </summary>
    Public Function getSimpleListe(ByRef dateCache As Date, ByVal type As typeCache) As DataSet
        Dim requestDate As String = "select top 1 date from $TABLE$ order by date desc"
        Dim requestData As String = "select tiers.idtiers, tiers.nom, tiers.code from tiers right join $TABLE$ on $TABLE$.idtiers = tiers.idtiers order by tiers.code, tiers.nom"

        Dim dateServeur As Date
        Dim Table As String


        Select Case type
            Case typeCache.Vendor
                Table = "infosFour"
            Case typeCache.Customer
                Table = "infosClient"
            Case Else
                Throw New Exception("WSVendor.getSimpleList: type inconnu")
        End Select

        requestDate = requestDate.Replace("$TABLE$", Table)
        requestData = requestData.Replace("$TABLE$", Table)

        dbAccess.openBase()
        dateServeur = dbAccess.executeRequeteSelectUnique(requestDate, -1)
        dbAccess.closeBase()

        If dateCache <> Nothing AndAlso dateCache >= dateServeur Then
            Return Nothing
        Else
            dbAccess.openBase()
            dateCache = dateServeur
            Dim dts As DataSet = dbAccess.executeRequeteSelect(requestData, -1)
            dbAccess.closeBase()

            Return dts
        End If

    End Function

    ''' <summary>
    ''' Spread, Filtre, IDUser and DisplayAll pass through unchanged here and in the list and info
    ''' methods below; CVendor applies them.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim Server As New TalvoVia.Third.CVendor
        Dim Dts As New DataSet

        'Récupération de la liste
        '========================

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Dts = Server.getListe(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Dts

    End Function

    ''' <summary>
    ''' The vendor is given to CVendor through its IDTiers property, set before the call, rather
    ''' than as an argument.
    ''' </summary>
    Public Function getListeDistributorFor(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim Server As New TalvoVia.Third.CVendor

        Server.IDTiers = IDTiers
        Dim Dts As New DataSet

        'Récupération de la liste
        '========================

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Dts = Server.getListeDistributorFor(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Dts

    End Function

    Public Function getListeRepresentedBy(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim Server As New TalvoVia.Third.CVendor

        Server.IDTiers = IDTiers
        Dim Dts As New DataSet

        'Récupération de la liste
        '========================

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Dts = Server.getListeRepresentedBy(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Dts

    End Function

    ''' <summary>
    ''' Returns the CVendor object itself, whose fields getGeneralInfos filled before the base was
    ''' closed.
    ''' </summary>
    Public Function getGeneralInfos(ByVal IDTiers As Integer) As TalvoVia.Third.CVendor

        Dim Server As New TalvoVia.Third.CVendor
        Server.IDTiers = IDTiers

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Server.getGeneralInfos()
        dbAccess.closeBase()

        Return Server

    End Function

    ''' <summary>
    ''' Passes Nothing as the first argument, stores the result in CoordSite and returns that
    ''' property.
    ''' </summary>
    Public Function getInfosCoord(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As TalvoVia.Third.CCoordonnees()

        Dim Server As New TalvoVia.Third.CVendor
        Server.IDTiers = IDTiers

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Server.CoordSite = Server.getInfosCoord(Nothing, Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Server.CoordSite

    End Function

    ''' <summary>
    ''' The CVendor call fills the Contact property, which is what gets returned; the call's own
    ''' return value is not used.
    ''' </summary>
    Public Function getInfosContact(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As TalvoVia.Third.CContact()

        Dim Server As New TalvoVia.Third.CVendor
        Server.IDTiers = IDTiers

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Server.getInfosContact(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Server.Contact

    End Function

    ''' <summary>
    ''' Same pattern as getInfosContact: getInfosTrans fills Transitaires, which is returned.
    ''' </summary>
    Public Function getInfosTrans(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As TalvoVia.Third.CThird.STransitaire()

        Dim Server As New TalvoVia.Third.CVendor
        Server.IDTiers = IDTiers

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Server.getInfosTrans(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Server.Transitaires

    End Function

    ''' <summary>
    ''' getFournisseurDe fills DistributeurDe, which becomes the result.
    ''' </summary>
    Public Function getInfosDistributorFor(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As TalvoVia.Third.CVendor.SFournisseur()
        Dim Server As New TalvoVia.Third.CVendor
        Server.IDTiers = IDTiers

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Server.getFournisseurDe(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Server.DistributeurDe
    End Function

    ''' <summary>
    ''' getFourniPar fills DistribuePar, which becomes the result.
    ''' </summary>
    Public Function getInfosRepresentedBy(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As TalvoVia.Third.CVendor.SFournisseur()
        Dim Server As New TalvoVia.Third.CVendor
        Server.IDTiers = IDTiers

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Server.getFourniPar(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Server.DistribuePar
    End Function

    ''' <summary>
    ''' getInfosCertifications fills Certifications, which becomes the result.
    ''' </summary>
    Public Function getInfosCertification(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As TalvoVia.Third.CVendor.SCertification()

        Dim Server As New TalvoVia.Third.CVendor
        Server.IDTiers = IDTiers

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Server.getInfosCertifications(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Server.Certifications


    End Function

    ''' <summary>
    ''' getCatalogue fills Catalogue, an array of CPriceList, which is returned.
    ''' </summary>
    Public Function getCatalogue(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As CPriceList()
        Dim Server As New TalvoVia.Third.CVendor
        Server.IDTiers = IDTiers

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Server.getCatalogue(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()


        Return Server.Catalogue
    End Function

    ''' <summary>
    ''' The vendor goes in through IDTiers and the part through the IDPN argument.
    ''' </summary>
    Public Function getInfosPN(ByVal IDTiers As Integer, ByVal IDPN As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim Server As New TalvoVia.Third.CVendor
        Dim Dts As New DataSet

        Server.IDTiers = IDTiers

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Dts = Server.getInfosPN(IDPN, Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Dts

    End Function

    ''' <summary>
    ''' Carries the vendor's Prevention text and the ids of its currencies, read by
    ''' getInfosDiversFournisseur.
    ''' </summary>
    <Serializable()> Structure SVendor
        Dim Prevention As String
        Dim Devises() As Integer
    End Structure

    ''' <summary>
    ''' Prevention comes only from the first row's LIBELLE. Devises gets one entry per row from
    ''' IDDEVISE, and DBNull becomes "" or 0. Example: 3 rows give ReDim to upper bound 2, so 3
    ''' currency ids. With no rows, both fields stay Nothing.
    ''' </summary>
    Public Function getInfosDiversFournisseur(ByVal IDFournisseur As Integer) As SVendor

        Dim Server As New TalvoVia.Third.CVendor
        Dim Dts As DataSet

        Server.IDTiers = IDFournisseur

        Dim Convert As New CConvert
        Dim Struct As New SVendor

        dbAccess.openBase()
        Try
            Server.setAccesBD(dbAccess)
            Dts = Server.getInfosDivers()

            If Dts.Tables(0).Rows.Count > 0 Then
                Struct.Prevention = Convert.ConvertDBNull(Dts.Tables(0).Rows(0)("LIBELLE"), "")
                ReDim Struct.Devises(Dts.Tables(0).Rows.Count - 1)
                For i As Integer = 0 To Dts.Tables(0).Rows.Count - 1
                    Struct.Devises(i) = Convert.ConvertDBNull(Dts.Tables(0).Rows(i)("IDDEVISE"), 0)
                Next
            End If
        Finally
            dbAccess.closeBase()
        End Try

        Return Struct

    End Function

    ''' <summary>
    ''' This and the next four methods share one shape: set IDTiers, open the base, return CVendor's
    ''' DataSet of RFQs, purchase orders, RFRQ, repair POs or invoices.
    ''' </summary>
    Public Function getInfosRFQ(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim Server As New TalvoVia.Third.CVendor
        Dim Dts As DataSet

        Server.IDTiers = IDTiers

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Dts = Server.GetInfosRFQ(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Dts

    End Function

    Public Function getInfosPO(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim Server As New TalvoVia.Third.CVendor
        Dim Dts As DataSet

        Server.IDTiers = IDTiers

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Dts = Server.GetInfosPO(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Dts

    End Function

    Public Function getInfosRFRQ(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim Server As New TalvoVia.Third.CVendor
        Dim Dts As DataSet

        Server.IDTiers = IDTiers

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Dts = Server.GetInfosRFRQ(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Dts

    End Function

    Public Function getInfosRepairPO(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim Server As New TalvoVia.Third.CVendor
        Dim Dts As DataSet

        Server.IDTiers = IDTiers

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Dts = Server.GetInfosRepairPO(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Dts

    End Function


    Public Function getInfosFactures(ByVal IDTiers As Integer, ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Dim Server As New TalvoVia.Third.CVendor
        Dim Dts As DataSet

        Server.IDTiers = IDTiers

        dbAccess.openBase()
        Server.setAccesBD(dbAccess)
        Dts = Server.GetInfosFactures(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return Dts

    End Function

    ''' <summary>
    ''' Returns vendor.IDTiers as CVendor.save leaves it. A DuplicateNameException rolls back and
    ''' yields -1. Any other exception rolls back and propagates.
    ''' </summary>
    Public Function save(ByVal vendor As TalvoVia.Third.CVendor, ByVal IDUser As Integer) As Integer

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        vendor.setAccesBD(dbAccess)

        Try

            vendor.save(IDUser)
            dbAccess.transaction.Commit()

        Catch ex As DuplicateNameException

            'Fournisseur Existant
            dbAccess.transaction.Rollback()
            ' The caller reads -1 as a vendor that already exists.
            vendor.IDTiers = -1

        Catch ex As Exception

            dbAccess.transaction.Rollback()
            Throw (ex)

        Finally

            dbAccess.closeBase()

        End Try

        Return vendor.IDTiers

    End Function
    ''' <summary>
    ''' Supprime les fournisseurs 
    ''' </summary>
    Public Function del(ByVal IDTiers() As Integer) As Integer

        ' Erreur stays 0 until a vendor reports codes; then one session id is drawn and reused for
        ' every later vendor. The result is that id negated. Example: session 42 returns -42, and
        ' 0 means nothing was reported.
        Dim Erreur As Integer
        Dim Codes As New ArrayList

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Tool.setAccesBD(dbAccess)

        Try

            ' Every vendor is deleted inside the same transaction, so any exception undoes all
            ' deletions and error rows written so far.
            For i As Integer = 0 To IDTiers.GetUpperBound(0)
                Dim SVR As New TalvoVia.Third.CVendor
                SVR.IDTiers = IDTiers(i)
                SVR.setAccesBD(Me.dbAccess)
                Codes = SVR.del()
                If Not Codes Is Nothing Then
                    If Codes.Count > 0 Then
                        ' For an Integer, Erreur = Nothing means Erreur = 0, so the id is drawn
                        ' only once.
                        If Erreur = Nothing Then Erreur = Tool.getFirstID("ERREUR", "IDSESSION")
                        For j As Integer = 0 To Codes.Count - 1
                            ' One ERREUR row per code: CHAMPS1 holds the vendor id, and CHAMPS2
                            ' holds the code between double quotes, with inner quotes doubled.
                            ' Example: ab"c is written as "ab""c".
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & Erreur & ", " & IDTiers(i) & ", """ & Replace(Convert.ToString(Codes(j)), """", """""") & """)", -1)
                        Next
                    End If
                End If
            Next

            dbAccess.transaction.Commit()

        Catch ex As Exception

            dbAccess.transaction.Rollback()
            Throw (ex)

        Finally

            dbAccess.closeBase()

        End Try

        Return -Erreur

    End Function

    ''' <summary>
    ''' Returns -1 on DuplicateNameException. On success the function reaches End Function without a
    ''' Return, so VB returns the Integer default 0. Other exceptions roll back and propagate.
    ''' </summary>
    Public Function modify(ByVal vendor As TalvoVia.Third.CVendor, ByVal IDUser As Integer) As Integer

        'Modification d'un fournisseur
        '=============================

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        vendor.setAccesBD(dbAccess)

        Try

            vendor.modify(IDUser)
            dbAccess.transaction.Commit()

        Catch ex As DuplicateNameException

            'Fournisseur Existant
            dbAccess.transaction.Rollback()
            Return -1

        Catch ex As Exception

            dbAccess.transaction.Rollback()
            Throw (ex)

        Finally

            dbAccess.closeBase()

        End Try

    End Function

    ''' <summary>
    ''' Each vendor gets its own transaction, so vendors committed before a failure stay duplicated.
    ''' A DuplicateNameException rolls back only that vendor, writes an Error_ExistingCustomer row
    ''' and continues. Any other exception rolls back the current vendor and stops the loop. The
    ''' result is the error session id negated, or 0.
    ''' </summary>
    Public Function DuplicateToCustomer(ByVal fournisseurs() As Integer, ByVal IDUser As Integer) As Integer
        Dim Erreur As Integer
        Try

            dbAccess.openBase()

            For i As Integer = 0 To fournisseurs.GetUpperBound(0)

                Try

                    Dim Server As New TalvoVia.Third.CVendor
                    Server.IDTiers = fournisseurs(i)
                    Server.setAccesBD(dbAccess)
                    dbAccess.transaction = dbAccess.connection.BeginTransaction

                    Server.DuplicateToCustomer(IDUser)
                    dbAccess.transaction.Commit()

                Catch ex As DuplicateNameException

                    dbAccess.transaction.Rollback()

                    If Erreur = Nothing Then
                        ' Tool gets the shared dbAccess only here, the first time an error occurs.
                        Tool.setAccesBD(dbAccess)
                        Erreur = Tool.getFirstID("ERREUR", "IDSESSION")
                    End If

                    ' The error row is written after that vendor's transaction has been rolled
                    ' back.
                    dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & Erreur & ", " & fournisseurs(i) & ", ""Error_ExistingCustomer"")", -1)

                Catch ex As Exception
                    dbAccess.transaction.Rollback()
                    Throw ex
                End Try

            Next

        Catch ex As Exception
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        Return -Erreur

    End Function

    ''' <summary>
    ''' The service name is whatever ToString gives for this instance.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function


End Class
