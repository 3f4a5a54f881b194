''' <summary>
''' The SPM server: serves the TalvoVia RS* objects over .NET Remoting (ServiceStarter.Start, with the
''' channel of SPMServer.remoting.config, named by REMOTE_CONFIG_FILE in SPMServer.exe.config) until the
''' process is stopped (Ctrl+C or kill).
''' </summary>
Module Program

    Sub Main()
        ' REMOTE_CONFIG_FILE names a file shipped beside the program.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        TalvoVia.ServiceStarter.Start()
        Console.WriteLine(TalvoVia.ServiceStarter.ApplicationName & " listening on port " & TalvoVia.ServiceStarter.TcpChannel)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

End Module
