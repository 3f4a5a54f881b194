Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports TalvoVia
Imports Xunit

''' <summary>
''' Joining the "Database" collection gives this class the shared SqlServerFixture; xUnit runs the
''' classes of one collection one at a time.
''' </summary>
<Collection("Database")>
Public Class ServerTests

    Private ReadOnly m_db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
    End Sub

    <Fact>
    Public Sub TheServerProcessAnswersTheSignInOfARemoteClient()
        ' A copy of the server's folder, its two config files set to a free port.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        ' Port 0 lets the system pick a free port; the listener stops at once so SPMServer can
        ' bind that port.
        listener.Start()
        Dim port As String = CType(listener.LocalEndpoint, IPEndPoint).Port.ToString()
        listener.Stop()
        ' The built server lies four folders up, in 012_TalvoVia/server/bin, under the same
        ' configuration folder name as this test's own output folder.
        Dim built As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "012_TalvoVia", "server", "bin", New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory).Name)
        Dim dir As String = Path.Combine(Path.GetTempPath(), "spmserver_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        For Each f In Directory.GetFiles(built)
            File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
        Next
        ' Each "9000" in both files becomes the free port, so the server listens where the tcp URL
        ' below points.
        For Each f In {"SPMServer.exe.config", "SPMServer.remoting.config"}
            File.WriteAllText(Path.Combine(dir, f), File.ReadAllText(Path.Combine(dir, f)).Replace("9000", port))
        Next

        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(dir, "SPMServer.exe") & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Dim server As Process = Process.Start(info)
        Try
            ' ReadLine waits for the server's first output line, which the test takes as the sign
            ' that the server is ready; Nothing means its output closed first.
            Assert.NotNull(server.StandardOutput.ReadLine())

            Dim rs As RSUser = CType(Activator.GetObject(GetType(RSUser), "tcp://127.0.0.1:" & port & "/RSUser"), RSUser)
            ' The client sends the digest of the password (SPM EncryptData("admin")), as the seed stores it.
            Dim user As CUser = rs.getInfosByLogin("admin", "8C6976E5B5410415BDE908BD4DEE15DFB167A9C873FC4BB8A81F6F2AB448A918", "2.6.1.4")
            Assert.Equal(1, user.IDUser)
            Assert.Equal("Admin", user.Nom)
            ' A wrong password returns a user with IDUser 0 rather than throwing.
            Assert.Equal(0, rs.getInfosByLogin("admin", "wrong", "2.6.1.4").IDUser)
        Finally
            server.Kill()
            server.WaitForExit()
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
