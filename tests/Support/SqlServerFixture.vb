Imports System.IO
Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer) in the test process on a free local port, over a
''' fresh SQLite file built from db/, and points the database settings (AMS_DBTools.Params, which
''' CDBAccess reads) at it. Test classes that use the database join the "Database" collection:
''' &lt;Collection("Database")&gt;. Link with &lt;Compile Include="..\Support\*.vb" /&gt; and reference
''' stubs/SqlServer/SqlServer.csproj and lib/AMS_DBTools.
''' </summary>
Public NotInheritable Class SqlServerFixture
    Implements IDisposable

    Public ReadOnly Server As SqlServerStandIn.Server
    Public ReadOnly DbFile As String

    Public Sub New()
        DbFile = Path.Combine(Path.GetTempPath(), "spm_test_" & Guid.NewGuid().ToString("N") & ".db")
        Server = SqlServerStandIn.Server.Start(0, DbFile, SqlServerStandIn.Server.DefaultSchemaDir())
        Dim p As New AMS_DBTools.Params
        p.DataSource = "127.0.0.1," & Server.Port
        p.Base = "SPM"
        p.User = "sa"
        p.Pwd = "spm"
        p.WriteInRegistry()
    End Sub

    ''' <summary>Connection string of the stand-in, for TableAdapters and direct SqlConnections.</summary>
    Public ReadOnly Property ConnectionString() As String
        Get
            Return "Data Source=127.0.0.1," & Server.Port & ";Initial Catalog=SPM;User ID=sa;Password=spm;"
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        System.Data.SqlClient.SqlConnection.ClearAllPools()
        Server.Stop()
        For Each f In {DbFile, DbFile & "-wal", DbFile & "-shm"}
            Try
                File.Delete(f)
            Catch ex As IOException
            End Try
        Next
    End Sub

End Class

<CollectionDefinition("Database")>
Public Class DatabaseCollection
    Implements ICollectionFixture(Of SqlServerFixture)
End Class
