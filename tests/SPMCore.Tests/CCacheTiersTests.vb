Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.Win32
Imports SPM_Core
Imports SPM_Core.CacheTools.Tiers
Imports TalvoVia
Imports Xunit

''' <summary>
''' The third-party cache as the client uses it: CCacheTiers fills from the business layer
''' (RSCache.getListeCacheTiers over the database, then its copy on disk) and finds customers by code
''' and by name.
''' </summary>
<Collection("Database")>
Public Class CCacheTiersTests

    ''' <summary>
    ''' Shared because xUnit builds a new instance of the class for each test; the rows and the
    ''' cache are then set up by the first instance only and reused by every test.
    ''' </summary>
    Private Shared s_cache As CCacheTiers

    Public Sub New(ByVal db As SqlServerFixture)
        If s_cache IsNot Nothing Then Return
        ' ALPHA and ALPINE share the start "ALP" while only BRAVO starts with "BR"; the search
        ' tests depend on these codes.
        addCustomer(db, 9201, "ALPHA", "Alpha Aviation")
        addCustomer(db, 9202, "ALPINE", "Alpine Air")
        addCustomer(db, 9203, "BRAVO", "Bravo Parts")
        ' Only ALPINE is served by the outlet 2.
        exec(db, "insert into EXCLUSIVITE_CLIENT (IDTIERS_CUSTOMER, IDTIERS_OUTLET) values (@p0, @p1)", 9202, 2)

        ' The cache keeps its copy on disk in the "Report" folder of the program's settings; a copy
        ' left by an earlier run goes first.
        SPM_Core.Module1.CompanyName = "SPMTests"
        SPM_Core.Module1.ProductName = "SPMCore"
        Dim report As String = Path.Combine(Path.GetTempPath(), "spmcore_tests")
        Directory.CreateDirectory(report)
        ' The key path is built from the CompanyName and ProductName set just above; its "Report"
        ' value points the disk copy at a temporary folder.
        Registry.LocalMachine.CreateSubKey("Software\SPMTests\SPMCore").SetValue("Report", report)
        ' The name follows the "Cache_" & type & "_v3.bin" pattern of writeCacheFile, here for
        ' Customer_exclu; File.Delete does not throw when the file is absent.
        File.Delete(report & "\Cache_Customer_exclu_v3.bin")
        SPM_Core.Module1.rs_Cache = New RSCache

        s_cache = CCacheTiers.GetInstance(CCacheTiers.typeReload.OnlyOnLoad, RSCache.typeCacheTiers.Customer_exclu, True)
    End Sub

    Private Shared Sub addCustomer(ByVal db As SqlServerFixture, ByVal id As Integer, ByVal code As String, ByVal nom As String)
        exec(db, "insert into TIERS (IDTIERS, CODE, NOM) values (@p0, @p1, @p2)", id, code, nom)
        ' @p0 appears twice but is bound once, so the INFOSCLIENT id equals the TIERS id.
        exec(db, "insert into INFOSCLIENT (IDINFOSCLIENT, IDTIERS) values (@p0, @p0)", id)
        exec(db, "insert into TIERSTYPETIERS (IDTIERS, IDTYPETIERS) values (@p0, 2)", id)
    End Sub

    Private Shared Sub exec(ByVal db As SqlServerFixture, ByVal sql As String, ByVal ParamArray values() As Object)
        Using cn As New SqlConnection(db.ConnectionString), cmd As New SqlCommand(sql, cn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    <Fact>
    Public Sub A_customer_is_found_by_its_code_and_by_its_name()
        Dim id As Integer, name As String = "", code As String = ""

        ' The return is the number of matches; on a single match the ByRef id and name receive
        ' that customer.
        Assert.Equal(1, s_cache.SearchFromCode("BRAVO", id, name, CCacheTiers.typeSearch.UniqueExclusive))
        Assert.Equal(9203, id)
        Assert.Equal("Bravo Parts", name)

        ' The lowercase "alpine air" still matches "Alpine Air".
        Assert.Equal(1, s_cache.SearchFromName("alpine air", id, code, CCacheTiers.typeSearch.UniqueExclusive))
        Assert.Equal(9202, id)
        Assert.Equal("ALPINE", code)
    End Sub

    <Fact>
    Public Sub A_start_of_code_that_only_one_customer_has_finds_it()
        Dim code As String = "BR", id As Integer, name As String = ""

        ' code is ByRef: the partial "BR" comes back completed to "BRAVO".
        Assert.Equal(1, s_cache.searchFromCodeOrName(code, id, name, CCacheTiers.typeSearch.UniqueOuFiltre, CCacheTiers.ChampsRecherche.byCode))

        Assert.Equal({"BRAVO", "Bravo Parts"}, {code, name})
        Assert.Equal(9203, id)
    End Sub

    <Fact>
    Public Sub A_start_of_code_that_several_customers_have_finds_none_and_lists_them()
        ' id and name start with BRAVO's values so the test can show they are cleared to 0 and ""
        ' when two customers match, while code keeps "ALP".
        Dim code As String = "ALP", id As Integer = 9203, name As String = "Bravo Parts"

        Assert.Equal(2, s_cache.SearchFromCode(code, id, name, CCacheTiers.typeSearch.UniqueOuFiltre))

        Assert.Equal({"ALP", ""}, {code, name})
        Assert.Equal(0, id)
        ' getLastResults keeps both matches, ALPHA before ALPINE.
        Assert.Equal({"ALPHA", "ALPINE"}, s_cache.getLastResults.Cast(Of CCacheTiers.CSearchResultsObject).Select(Function(r) r.m_Code).ToArray)
    End Sub

    <Fact>
    Public Sub With_a_site_the_list_keeps_only_the_customers_that_site_serves()
        ' "AL" starts both ALPHA and ALPINE, but only ALPINE has an EXCLUSIVITE_CLIENT row for
        ' outlet 2, so the count falls from 2 to 1.
        s_cache.SetIdSite(Function() 2)
        Try
            Assert.Equal(1, s_cache.Search("AL", CCacheTiers.ChampsRecherche.byCodeOrName, CCacheTiers.typeSearch.FiltreMultiple))
            Assert.Equal("ALPINE - Alpine Air", DirectCast(s_cache.getLastResults(0), CCacheTiers.CSearchResultsObject).CodeName)
        Finally
            ' Cleared in Finally so the site cannot leak into other tests through the shared
            ' cache.
            s_cache.SetIdSite(Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub With_a_site_the_full_code_of_a_customer_that_site_does_not_serve_finds_none()
        Dim code As String = "ALPHA", id As Integer, name As String = ""
        s_cache.SetIdSite(Function() 2)
        Try
            ' ALPHA exists but is not served by site 2, so even its full code finds nothing.
            Assert.Equal(0, s_cache.searchFromCodeOrName(code, id, name, CCacheTiers.typeSearch.UniqueOuFiltre, CCacheTiers.ChampsRecherche.byCode))
            Assert.Equal(0, id)
        Finally
            s_cache.SetIdSite(Nothing)
        End Try
    End Sub

    ' The copy on disk, as the cache writes it: its date, then its list.
    Private Shared Sub writeCacheFile(ByVal type As RSCache.typeCacheTiers, ByVal ParamArray contents() As Object)
        ' Each object is serialized one after another into the same stream, date first, then the
        ' list.
        Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Using s As FileStream = File.Create(Path.Combine(Path.GetTempPath(), "spmcore_tests", "Cache_" & type.ToString & "_v3.bin"))
            For Each content As Object In contents
                formatter.Serialize(s, content)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub A_copy_on_disk_as_up_to_date_as_the_server_gives_the_list()
        Dim dateServeur As Date, ds As New DataSet
        Dim cds As AMS_DBTools.CDatasetBinarySerializer = New RSCache().getListeCacheTiers(dateServeur, RSCache.typeCacheTiers.Vendor)
        cds.ReadSchemaIntoDataSet(ds)
        cds.ReadDataIntoDataSet(ds)
        ' The values follow the table's column order; this row exists only in the file, not on the
        ' server.
        ds.Tables(0).Rows.Add(9290, "On Disk Only", "ONDISK")
        ' Stamped with the server's own date, the copy counts as up to date.
        writeCacheFile(RSCache.typeCacheTiers.Vendor, dateServeur, New AMS_DBTools.CDatasetBinarySerializer(ds))

        Dim cache As New CCacheTiersLan(CCacheTiers.typeReload.OnlyOnLoad, RSCache.typeCacheTiers.Vendor)
        cache.Refresh()

        Dim id As Integer, name As String = ""
        ' Finding ONDISK proves the list was read from the disk copy.
        Assert.Equal(1, cache.SearchFromCode("ONDISK", id, name, CCacheTiers.typeSearch.UniqueExclusive))
        Assert.Equal(9290, id)
    End Sub

    <Fact>
    Public Sub A_copy_on_disk_holding_another_type_is_not_built_and_the_list_comes_from_the_server()
        ' The flag is shared, so it is reset before each use.
        NotCacheContent.Built = False
        writeCacheFile(RSCache.typeCacheTiers.Customer, New NotCacheContent)

        Dim cache As New CCacheTiersLan(CCacheTiers.typeReload.OnlyOnLoad, RSCache.typeCacheTiers.Customer)
        cache.Refresh()

        ' Built staying False shows the object in the file was never deserialized.
        Assert.False(NotCacheContent.Built)
        Dim id As Integer, name As String = ""
        ' BRAVO is still found because the list came from the server instead.
        Assert.Equal(1, cache.SearchFromCode("BRAVO", id, name, CCacheTiers.typeSearch.UniqueExclusive))
    End Sub

    ' Not what a cache file holds; it notes when it is built from a file.
    <Serializable>
    Public Class NotCacheContent
        Public Shared Built As Boolean

        ''' <summary>
        ''' Runs once the formatter has rebuilt an instance, setting the shared flag.
        ''' </summary>
        <Runtime.Serialization.OnDeserialized>
        Private Sub Deserialized(ByVal context As Runtime.Serialization.StreamingContext)
            Built = True
        End Sub
    End Class

End Class
