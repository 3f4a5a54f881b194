Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.Remoting
Imports Xunit

''' <summary>
''' The start of the program (SPM.Module1.main), step by step, against the SQL Server stand-in.
''' </summary>
<Collection("Database")>
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' Runs the program's startup steps and checks their results: signing in, the user's rights,
    ''' the main window and its start page, and a client talking to a separate server process over
    ''' remoting. The constructor saves the URLSERVER and TCPChannel registry values, and Dispose
    ''' puts them back, so each test may overwrite them through Demarre. Demarre sets the server
    ''' address and port, reads the settings back, and creates the services. A test calls Demarre
    ''' before Connecte, and Connecte before building the main window, because the window's menus
    ''' and start page depend on the signed-in user's rights.
    ''' </summary>
    Private ReadOnly m_db As SqlServerFixture
    Private ReadOnly m_UrlServer As Object
    Private ReadOnly m_TCPChannel As Object

    ''' <summary>The tests change the program's settings (the key SPM.exe reads): they are put back after each.</summary>
    Public Sub New(ByVal db As SqlServerFixture)
        m_db = db
        SPM.Module1.LitParametres()
        m_UrlServer = SPM.Module1.m_SPMRegistryKey.GetValue("URLSERVER")
        m_TCPChannel = SPM.Module1.m_SPMRegistryKey.GetValue("TCPChannel")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Remet("URLSERVER", m_UrlServer)
        Remet("TCPChannel", m_TCPChannel)
    End Sub

    Private Shared Sub Remet(ByVal Nom As String, ByVal Valeur As Object)
        ' Nothing means the value was absent before the test, so it is deleted instead of being
        ' written back; passing False keeps DeleteValue from throwing when the test never created
        ' it.
        If Valeur Is Nothing Then
            SPM.Module1.m_SPMRegistryKey.DeleteValue(Nom, False)
        Else
            SPM.Module1.m_SPMRegistryKey.SetValue(Nom, Valeur)
        End If
    End Sub

    ''' <summary>main's steps up to the sign-in: the settings read back from the registry, then the server objects.</summary>
    Private Shared Sub Demarre(ByVal UrlServer As String, Optional ByVal Port As String = "")
        SPM.Module1.InitRessources()
        ' The first read loads the current settings; the values written next only take effect
        ' through the second LitParametres.
        SPM.Module1.LitParametres()
        SPM.Module1.m_SPMRegistryKey.SetValue("URLSERVER", UrlServer)
        SPM.Module1.m_SPMRegistryKey.SetValue("TCPChannel", Port)
        SPM.Module1.LitParametres()
        ' Fails early if the written settings still leave a required parameter missing, before any
        ' service is created.
        Assert.False(SPM.Module1.ParametresManquants())
        SPM.Module1.CreeServices()
    End Sub

    <Fact>
    Public Sub TheSeededUserSignsInWithTheRightsOfItsGroup()
        Demarre("MONOPOSTE")
        Assert.True(SPM.Module1.Connecte("admin", "admin"))
        Assert.Equal(1, SPM.Module1.User.IDUser)
        Assert.Equal("Admin", SPM.Module1.User.Nom)
        Dim Categories As DataTable = SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES")
        Assert.NotEmpty(Categories.Rows)
        Assert.All(Categories.Rows.Cast(Of DataRow), Sub(r) Assert.True(CBool(r("CONSULTER"))))
    End Sub

    <Fact>
    Public Sub AWrongPasswordIsRefused()
        Demarre("MONOPOSTE")
        ' Clearing the user first means the Null check proves the refused sign-in set no user,
        ' rather than showing one left over from an earlier test.
        SPM.Module1.User = Nothing
        Assert.False(SPM.Module1.Connecte("admin", "wrong"))
        Assert.Null(SPM.Module1.User)
    End Sub

    <Fact>
    Public Sub TheMainWindowLoadsWithItsMenus()
        ' DEV: the server objects in this process, without the exchange-rate warning of the load.
        Demarre("DEV")
        Assert.True(SPM.Module1.Connecte("admin", "admin"))
        Assert.True(SPM.Module1.VerifieNombreUtilisateurs())
        SPM.Module1.CreeFenetrePrincipale()
        Dim Fenetre As SPM.MDI = SPM.Module1.m_MDI
        Try
            Fenetre.Show()
            Application.DoEvents()
            Assert.True(Fenetre.IsMdiContainer)
            Assert.NotEmpty(Fenetre.Menu.MenuItems)
            Assert.All(Fenetre.Menu.MenuItems.Cast(Of MenuItem), Sub(m) Assert.NotEqual("", m.Text))
            ' The load puts the user's name in the title.
            Assert.Contains(SPM.Module1.User.Prenom & " " & SPM.Module1.User.Nom, Fenetre.Text)
        Finally
            Fenetre.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TheStartPageOffersToOpenAnRFQToAUserWhoMayOpenButNotCreateThem()
        Demarre("DEV")
        Assert.True(SPM.Module1.Connecte("admin", "admin"))
        ' The group may open and list RFQs, not create them.
        SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Select("LIBELLE = 'Category_RFQ'")(0)("CREER") = False
        SPM.Module1.CreeFenetrePrincipale()
        Dim Fenetre As SPM.MDI = SPM.Module1.m_MDI
        Try
            Fenetre.Show()
            Application.DoEvents()
            Dim Accueil As SPM.FRM_StartPage = Fenetre.MdiChildren.OfType(Of SPM.FRM_StartPage)().Single()
            ' The link's Enabled state follows the CREER right cleared above, and CONSULTER stays
            ' enabled.
            Assert.False(CType(Membre(Accueil, "LNK_RFQ_NEW"), LinkLabel).Enabled)
            Assert.True(CType(Membre(Accueil, "LNK_RFQ_CONSULT"), LinkLabel).Enabled)
        Finally
            Fenetre.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub InRemotingModeTheServerProcessAnswersTheClient()
        ' A copy of the server's folder, its two config files set to a free port.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        ' Port 0 makes the OS pick a free port; the listener is stopped so the server process can
        ' bind that port itself.
        listener.Start()
        Dim port As String = CType(listener.LocalEndpoint, IPEndPoint).Port.ToString()
        listener.Stop()
        ' Walks four folders up from the test output and takes the server's bin folder for the
        ' same build configuration, the last segment of the test's own base directory.
        Dim built As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "012_TalvoVia", "server", "bin", New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory).Name)
        Dim dir As String = Path.Combine(Path.GetTempPath(), "spmserver_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        For Each f In Directory.GetFiles(built)
            File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
        Next
        For Each f In {"SPMServer.exe.config", "SPMServer.remoting.config"}
            ' Replace changes every occurrence of the text 9000 in each config file to the chosen
            ' port.
            File.WriteAllText(Path.Combine(dir, f), File.ReadAllText(Path.Combine(dir, f)).Replace("9000", port))
        Next

        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(dir, "SPMServer.exe") & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Dim server As Process = Process.Start(info)
        Try
            ' ReadLine blocks until the server writes its first line, so the client starts only
            ' once the server is up; a null means the output closed before any line was written.
            Assert.NotNull(server.StandardOutput.ReadLine())
            Demarre("127.0.0.1", port)
            ' A transparent proxy shows that webUser reaches the server process over remoting and
            ' is not an object created in this process.
            Assert.True(RemotingServices.IsTransparentProxy(SPM.Module1.webUser))
            Assert.True(SPM.Module1.Connecte("admin", "admin"))
            Assert.Equal(1, SPM.Module1.User.IDUser)
        Finally
            server.Kill()
            ' Waiting for exit ensures the process has ended before its folder is deleted.
            server.WaitForExit()
            Directory.Delete(dir, True)
        End Try
    End Sub

End Class
