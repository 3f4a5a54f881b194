Imports System.Data.SqlClient
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' The schema of db/: it loads into the SQL Server stand-in, the main document tables keep
''' a row written and read back through CDBAccess, and every view and procedure that the code names
''' exists and runs.
''' </summary>
<Collection("Database")>
Public Class SchemaTests

    ' Views and procedures named by the code (012_TalvoVia, 009_SPM, the grids of 003_PeldeRex) and by
    ' the 010_SPMDBUpdater scripts; the procedures get null for each parameter.
    Private Shared ReadOnly Vues As String() = { _
        "LGNESEL", "LGNSSEL", "LGNESTOCK", "LGNEDISPO", "LGNEDISPOONLY", _
        "LGNEDISPOCONFORME", "LGNESTOCKCONFORME", "DETAILSTOCKPARLGNE", "DETAILSTOCKPARLGNE_PNINFO_SUBLINE", "DETAILSTOCKPARLGNE_PNINFO_SUBTOTAL", _
        "QUANTITERESERVE", "VSTOCK_TOTAL", "LIGNEDISPOPARDEFAUT", "V_RELATION_SITE_DEPOT", "VCACHE_DEPOT", _
        "VDEPOT_LIST", "VDETAILBINNUMBER", "VUSER_LIST", "VCMDCLIENT", "VCMDFOUR", _
        "VCMDCLIENT_ORIGINE", "VEXP", "VRECE", "VLGNCMDCLIENT_LGNE", "VLGNDEVISCLIENT", _
        "VKIT", "VWO", "VKIT_WORKORDER", "VKIT_SYNTHESE", "VLGNCMDCLIENTWO", _
        "VLGNS_QTERECUE_INTERSITE", "V_IDLGNE_FROM_IDLGNFACTURE", "VREP_LGNCMDCLIENT", "VREP_LGNCMDFOUR", "VREP_LGNCMDFOURRESE", _
        "VREP_REPAIRORDERINFOS_STOCK_PLUSENVOIS", "VREP_INFOSDELIVERYCMDCLIENT", "VREP_INFOSDELIVERYCMDFOUR", "VREP_INFOSINVOICECMDCLIENT", "VREP_INFOSINVOICECMDFOUR", _
        "VPN_LIST_VENDORORDER_REQ", "VPN_LIST_VENDORORDER_RRQ", "VPN_LIST_VENDORORDER_EXC", "VPN_LIST_CUSTOMERORDER_REQ", "VPN_LIST_CUSTOMERORDER_RRQ", _
        "VPN_LIST_CUSTOMERORDER_EXC", "VLIST_DEVISCLIENT", "VLIST_AVAILABLE_PN", "VTIERS", "VPN_HISTORY", _
        "VLIST_RECE", "VLIST_DELIVERY", "VLGNCMDFOUR", "VREMINDER", "VLISTE_FACTURECLIENT", _
        "VLISTE_FACTUREFOUR", "STAT_SUPLIERS_DELAY", "VEXP_SHIPDATE", "VLGNCMDCLIENT", "STAT_TOTAL_DELAY", _
        "STAT_REQ_LEADTIME_EVALUATION", "STAT_DISPATCHING_DELAY", "STAT_PURCHASE_DELAY", "STAT_SALES_DELAY", "STAT_DELAY_SYNOPTIC", _
        "VSERIALNUMBERFINDER", "VRECEIPTENTRY", "QTEDISPOPARDEFAUTAVECPRIXPARUOM", "LIGNEDISPOPARDEFAUTPARUOM", "VCMDCLIENT_CONSIGNEEXP", _
        "VLIST_CMDCLIENT", "VREP_RFLINKER", "VPICKING_LIST", "VORDERPREPARATION", "VVENDORCERTIFICATION", _
        "VLGNEXPCLIENT_PKG", "VREP_FACTURECMDCLIENT", "VREP_FACTURECMDFOUR", "VEXC_FACTURECMDCLIENT", "VEXC_FACTURECMDFOUR", _
        "VLREQ_CUSTOMERINVOICE", "VLPO_VENDORINVOICE", "VLPN_CUSTOMERINVOICE", "VLPN_VENDORINVOICE", "VPN_LIST_VENDORORDER", _
        "VPN_LIST_CUSTOMERORDER", "VPACKINGLIST", "VCACHE_VENDOR", "VSTOCKANALYSIS" _
}

    ''' <summary>
    ''' Each entry is a whole call that follows EXEC, the name and then the argument list;
    ''' GETEXTRACTILS and GETEXTRACTPARTSBASE take no arguments and run bare.
    ''' </summary>
    Private Shared ReadOnly Procedures As String() = { _
        "CALCULQTECMD null, null", "CALCULQTEPN null", _
        "CALCULSTATISTIQUES_NBREQ_SITE_MOIS null, null", "COPYREMINDER null, null", _
        "UPDATE_BIN_STOCKIMPORT null, null, null, null, null", "GETALTTOFROMLGNFACTURE null", _
        "GETCURRENCYRATE null", "UPDATERATE null, null, null, null", _
        "GETEXTRACTILS", "GETEXTRACTPARTSBASE", _
        "GETLASTIDPACKINGLISTFROMIDEXP null", "GETLGNEDISPO null, null, null, null, null, null", _
        "GETLINKEDREQ null", "GETPOSTATUS null, null, null, null, null, null, null, null, null, null", _
        "GETUNAUTHORISEDCHAR null", "TEST_PN_OPTION_SUR_DEVIS null", _
        "UPDATE_DEFAULT_PACKINGLIST null", "UPDATE_ELIGIBILITE null", _
        "UPDATE_ELIGIBILITE_MANUAL null, null", "ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES null, null, null", _
        "ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES null, null, null", "CALCULSTATISTIQUES null, null, null, null", _
        "CALCUL_BAROMETRE_STORE null", "GETOUTLETINVENTORY null, null, null", _
        "GETSTOREINVENTORY null, null", "STAT_delay_per_supliers null, null, null, null", _
        "STAT_DELAY_SYNOPTIC_PER_CUSTOMER null, null, null, null, null", "STAT_DISPATCHING_DELAY_PER_CUSTOMER null, null, null, null, null", _
        "STAT_INTEROUTLETANALYSIS null, null", "STAT_PURCHASE_DELAY_PER_CUSTOMER null, null, null, null", _
        "STAT_QTNTOREQ_ITEMRATE_PARCUSTOMER null, null", "STAT_QTNTOREQ_ITEMRATE_PAROPERATEUR null, null, null, null", _
        "STAT_QTNTOREQ_RATE_PARCUSTOMER null, null", "STAT_QTNTOREQ_RATE_PAROPERATEUR null, null, null, null", _
        "STAT_QTN_ITEMSPARCUSTOMER null, null", "STAT_QTN_ITEMSPAROPERATEUR null, null, null, null", _
        "STAT_QTN_PARCUSTOMER null, null", "STAT_QTN_PAROPERATEUR null, null, null", _
        "STAT_REAPPRO null, null, null, null, null, null, null, null", "STAT_REQ_ITEMSPARCUSTOMER null, null", _
        "STAT_REQ_ITEMSPAROPERATEUR null, null, null, null", "STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER null, null, null, null, null", _
        "STAT_REQ_PARCUSTOMER null, null", "STAT_REQ_PAROPERATEUR null, null, null, null", _
        "STAT_SALES_ANALYSIS null, null, null, null", "STAT_SALES_DELAY_PER_CUSTOMER null, null, null, null", _
        "STAT_TOTAL_DELAY_PER_CUSTOMER null, null, null, null, null", "UPDATE_DATEELIGIBILITE null", _
        "UPDATE_REMINDER null", "WEB_GETSTOCK_CUSTOMER null", _
        "WEB_GETSTOCK_USER null, null, null", "WEB_TGA__REQUEST_FOR_INFO null, null" _
}

    <Fact>
    Public Sub Schema_LoadsIntoTheStandInWithoutError()
        ' The db/ files run batch by batch (GO lines) into an empty database, in file-name order.
        Dim dbFile As String = Path.Combine(Path.GetTempPath(), "spm_schema_" & Guid.NewGuid().ToString("N") & ".db")
        ' Port 0 picks a free port, read back as server.Port; passing Nothing where the fixture
        ' passes the schema folder leaves the file empty, so the loop below is what fills it.
        Dim server = SqlServerStandIn.Server.Start(0, dbFile, Nothing)
        ' Errors are gathered instead of failing at the first one, so one run lists every batch
        ' that fails.
        Dim erreurs As New List(Of String)
        Try
            ' Pooling=false makes closing the connection end it, so nothing stays open when the
            ' server stops and its file is deleted.
            Using cnx As New SqlConnection("Data Source=127.0.0.1," & server.Port & ";Initial Catalog=SPM;User ID=sa;Password=spm;Pooling=false")
                cnx.Open()
                ' Ordinal order compares character codes: "10_views.sql" runs before
                ' "2_tables.sql", and uppercase names run before lowercase ones.
                For Each fichier In Directory.GetFiles(SqlServerStandIn.Server.DefaultSchemaDir(), "*.sql").OrderBy(Function(f) Path.GetFileName(f), StringComparer.Ordinal)
                    ' Multiline makes ^ and $ match at each line, so only a line holding just GO
                    ' splits the file, in any case and with optional spaces and a semicolon;
                    ' "GOTO" or a GO inside a line does not split it.
                    For Each lot In Regex.Split(File.ReadAllText(fichier), "^\s*GO\s*;?\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                        ' Text before the first GO, after the last one, or between two GO lines
                        ' can be blank and is skipped.
                        If lot.Trim() = "" Then Continue For
                        Try
                            Using cmd As New SqlCommand(lot, cnx)
                                cmd.ExecuteNonQuery()
                            End Using
                        Catch ex As SqlException
                            ' The file name prefixes the message, so each failure points to its
                            ' script.
                            erreurs.Add(Path.GetFileName(fichier) & ": " & ex.Message)
                        End Try
                    Next
                Next
            End Using
        Finally
            ' Stopping the server and deleting the file in Finally leaves neither behind, even
            ' when something other than an SqlException is thrown.
            server.Stop()
            File.Delete(dbFile)
        End Try
        ' The check comes only after cleanup, so a failure still stops the server.
        Assert.Empty(erreurs)
    End Sub

    <Fact>
    Public Sub DocumentTables_KeepARowWrittenThroughCDBAccess()
        ' As the classes do: the next id is MAX(id) + 1 (CTools.getFirstID), then the row is inserted.
        ' Table, id, a text column, a date column.
        Dim tables As String(,) = { _
            {"DEVISCLIENT", "IDDEVISCLIENT", "NUMDOC", "DATEDEVIS"}, {"CMDCLIENT", "IDCMDCLIENT", "NUMDOC", "DATECMD"}, _
            {"DEVISFOUR", "IDDEVISFOUR", "NUMDOC", "DATEDEVIS"}, {"CMDFOUR", "IDCMDFOUR", "NUMDOC", "DATECMD"}, _
            {"RECE", "IDRECE", "NUMDOC", "DATERECE"}, {"EXP", "IDEXP", "NUMDOC", "DATEEXP"}, _
            {"FACTURE", "IDFACTURE", "NUMDOC", "DATEDEBUTECH"}, {"REP_CMDCLIENT", "ID", "NUMDOC", "DATECMD"}, _
            {"REP_CMDFOUR", "ID", "NUMDOC", "DATECMD"}, {"TIERS", "IDTIERS", "CODE", "DATE"}, {"REF", "IDREF", "PN", "DATE"}}
        ' CDBAccess connects with the settings the fixture wrote, so these rows go to the shared
        ' test database.
        Dim dba As New CDBAccess
        dba.openBase()
        Try
            ' GetLength(0) counts the rows of the table array, eleven here; each row names the
            ' table, its id, its text column and its date column.
            For t As Integer = 0 To tables.GetLength(0) - 1
                Dim table As String = tables(t, 0), id As String = tables(t, 1), texte As String = tables(t, 2), dateCol As String = tables(t, 3)
                ' ISNULL turns the MAX of an empty table into 0, so the first id is 1; if the
                ' highest id is 41, the new one is 42.
                Dim nouvelId As Integer = CInt(dba.executeRequeteSelectUnique("SELECT ISNULL(MAX(" & id & "), 0) + 1 FROM " & table, -1))
                ' The text written is "T-" plus the table name, for example "T-CMDCLIENT", so the
                ' read-back can tell this row's value apart.
                dba.executeRequeteAction("INSERT INTO " & table & " (" & id & ", " & texte & ", " & dateCol & ") VALUES (" & nouvelId & ", ""T-" & table & """, GETDATE())", -1)
                Dim ds As DataSet = dba.executeRequeteSelect("SELECT " & texte & ", " & dateCol & " FROM " & table & " WHERE " & id & " = " & nouvelId, -1)

                ' Exactly one row must match the new id, and the date column must come back as a
                ' Date, not as text.
                Assert.Equal(1, ds.Tables(0).Rows.Count)
                Assert.Equal("T-" & table, ds.Tables(0).Rows(0)(texte))
                Assert.IsType(Of Date)(ds.Tables(0).Rows(0)(dateCol))
            Next
        Finally
            dba.closeBase()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the ids of the document tables, this id comes from the table itself, so the test
    ''' reads it back instead of computing MAX + 1.
    ''' </summary>
    <Fact>
    Public Sub FiltreGrid_InsertWithoutColumnList_TakesTheNextIdentity()
        ' RSPersonnalData.saveFiltres: the saved filter gets its id from the table (identity), read back
        ' with @@identity, and its columns follow under that id.
        Dim dba As New CDBAccess
        dba.openBase()
        Try
            ' With no column list, the values fill the table's columns in order, skipping the
            ' identity column, which takes the next id.
            dba.executeRequeteAction("insert into filtregrid values (2111, 1, 0, 'test', null)", -1)
            ' @@identity is the last identity made in this session, so the insert and this select
            ' must share the open connection; every row of filtregrid carries the same value.
            Dim idfg As Integer = CInt(dba.executeRequeteSelectUnique("select @@identity from filtregrid", -1))
            dba.executeRequeteAction("insert into filtregridcolumn values (" & idfg & ", 2111000, 'x')", -1)

            Assert.Equal("test", dba.executeRequeteSelectUnique("select nom from filtregrid where id = " & idfg, -1))
            ' One column row under the new id shows that idfg held the identity of the filter just
            ' written.
            Assert.Equal(1, CInt(dba.executeRequeteSelectUnique("select count(*) from filtregridcolumn where idfiltregrid = " & idfg, -1)))
        Finally
            dba.closeBase()
        End Try
    End Sub

    <Fact>
    Public Sub ViewsAndProcedures_ExistAndRun()
        Dim erreurs As New List(Of String)
        Dim dba As New CDBAccess
        dba.openBase()
        Try
            ' Views become, for example, "SELECT TOP 1 * FROM VEXP" and procedures "EXEC
            ' GETLINKEDREQ null", so each one is compiled and run once without reading much data.
            For Each requete In Vues.Select(Function(v) "SELECT TOP 1 * FROM " & v).Concat(Procedures.Select(Function(p) "EXEC " & p))
                Try
                    ' The result is thrown away; only whether the call throws matters.
                    dba.executeRequeteSelect(requete, -1)
                Catch ex As Exception
                    ' Any exception is kept with its query and the loop goes on, so one missing
                    ' view does not hide the others.
                    erreurs.Add(requete & ": " & ex.Message)
                End Try
            Next
        Finally
            ' The base closes before the assert, so a failure leaves no connection open.
            dba.closeBase()
        End Try
        Assert.Empty(erreurs)
    End Sub

End Class
