Imports System.Data.SqlClient
Imports System.IO
Imports Xunit

<Collection("Database")>
Public Class CUpdaterTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
    End Sub

    ''' <summary>
    ''' From 2.6.1.0, the oldest version with a full chain of steps (2.6.1.1, 2.6.1.2, 2.6.1.3),
    ''' the program steps the database to 2.6.1.3 and ends normally.
    ''' </summary>
    <Fact>
    Public Sub Main_StepsA2610DatabaseTo2613()
        ' db/ is at 2.6.1.3: take back what 2.6.1.2 adds (2.6.1.1 and 2.6.1.3 only alter views).
        Execute("delete from versionbdd",
                "insert into versionbdd values ('2.6.1.0', '2000-01-01')",
                "alter table packinglist drop column NUMDOC",
                "delete from SPREADCOLONNE where IDCOLONNE = 2155018",
                "delete from SOUSTYPEDOC where IDSOUSTYPEDOC = 19",
                "delete from FORMATTYPECOMPTEUR where IDFORMATTYPECOMPTEUR between 205 and 214",
                "delete from FORMAT where IDFORMAT between 108 and 112")

        Dim log As String = Nothing
        Assert.Equal(0, RunUpdater(log))

        Assert.Equal("2.6.1.3", Scalar("select top 1 bddversion from versionbdd order by bdddate desc"))
        Assert.Equal(4, CInt(Scalar("select count(*) from versionbdd")))
        Assert.Equal(5, CInt(Scalar("select count(*) from FORMAT where IDFORMAT between 108 and 112")))
    End Sub

    ''' <summary>
    ''' With spm_distribution 2, step 2.6.1.2 gives each of the four packing list formats (65 to 68)
    ''' its own prefix and counter.
    ''' </summary>
    <Fact>
    Public Sub Main_OnDistribution2_GivesEachPackingListFormatItsCounters()
        Execute("delete from versionbdd",
                "insert into versionbdd values ('2.6.1.0', '2000-01-01')",
                "alter table packinglist drop column NUMDOC",
                "delete from SPREADCOLONNE where IDCOLONNE = 2155018",
                "delete from SOUSTYPEDOC where IDSOUSTYPEDOC = 19",
                "update CONST set VALEUR = '2' where NOM = 'SPM_Distribution'")
        Try
            Dim log As String = Nothing
            Assert.Equal(0, RunUpdater(log))

            Assert.Equal(4, CInt(Scalar("select count(distinct IDFORMAT) from FORMATTYPECOMPTEUR where IDFORMATTYPECOMPTEUR between 129 and 136")))
        Finally
            Execute("update CONST set VALEUR = '1' where NOM = 'SPM_Distribution'")
        End Try
    End Sub

    ''' <summary>
    ''' 2.6.0.3 has no step in the sources (updateVersion2_6_1_0): the program logs the error of
    ''' DoUpdate and exits with -1.
    ''' </summary>
    <Fact>
    Public Sub Main_OnAnUnhandledVersion_LogsAndExitsWithMinusOne()
        Execute("insert into versionbdd values ('2.6.0.3', '2100-01-01')")
        Try
            Dim log As String = Nothing
            Dim code As Integer = RunUpdater(log)

            ' A Unix process ends with its code modulo 256.
            Assert.Equal(If(Type.GetType("Mono.Runtime") Is Nothing, -1, 255), code)
            Assert.Contains("error in main CUpdater_version.DoUpdate : version '2.6.0.3' non géré.", log)
        Finally
            Execute("delete from versionbdd where bddversion = '2.6.0.3'")
        End Try
    End Sub

    ''' <summary>
    ''' Runs SPMDBUpdater.exe (under Mono when the tests run there) with its own temp folder, and
    ''' returns its exit code and the log it wrote there.
    ''' </summary>
    Private Function RunUpdater(ByRef log As String) As Integer
        Dim temp As String = Path.Combine(Path.GetTempPath(), "spm_updater_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(temp)
        ' The database settings are read from the registry: write them again right before the run.
        Dim p As New AMS_DBTools.Params
        p.DataSource = "127.0.0.1," & m_db.Server.Port
        p.Base = "SPM"
        p.User = "sa"
        p.Pwd = "spm"
        p.WriteInRegistry()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SPMDBUpdater.exe")
        Dim info As New ProcessStartInfo()
        If Type.GetType("Mono.Runtime") Is Nothing Then
            info.FileName = exe
        Else
            info.FileName = "mono"
            info.Arguments = """" & exe & """"
        End If
        info.UseShellExecute = False
        info.EnvironmentVariables("TMPDIR") = temp
        info.EnvironmentVariables("TEMP") = temp
        info.EnvironmentVariables("TMP") = temp
        Try
            Using proc As Process = Process.Start(info)
                Assert.True(proc.WaitForExit(120000), "SPMDBUpdater did not end")
                log = String.Join(Environment.NewLine, Directory.GetFiles(temp, "*.txt", SearchOption.AllDirectories).Select(Function(f) File.ReadAllText(f)))
                Return proc.ExitCode
            End Using
        Finally
            Directory.Delete(temp, True)
        End Try
    End Function

    Private Sub Execute(ByVal ParamArray requetes() As String)
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            For Each requete In requetes
                Using cmd As New SqlCommand(requete, cn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    Private Function Scalar(ByVal requete As String) As Object
        Using cn As New SqlConnection(m_db.ConnectionString)
            cn.Open()
            Using cmd As New SqlCommand(requete, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

End Class
