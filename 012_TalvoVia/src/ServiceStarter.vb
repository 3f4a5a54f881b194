Imports System.Runtime.Remoting
Imports System.Data.SqlClient
Imports SPMEncryption

''' <summary>
''' Starts the server. It fixes the encryption level, rebuilds the performance-counter category and
''' applies the remoting configuration file named in settings. It registers each RS service as
''' SingleCall and CSGrid and the exchange-rate service as Singleton. Finally it activates the
''' exchange-rate service through a TCP URL on this machine.
''' </summary>
Public Class ServiceStarter

    ''' <summary>
    ''' The port is read from settings once, when the class is first used. TcpChannel exposes it as
    ''' text for building the URL.
    ''' </summary>
    Private Shared m_tcpChannel As Integer = My.Settings.TCP_CHANNEL
    Private Shared m_applicationName As String = "SPM Server"
    ''' <summary>
    ''' Returns the configured port as a string, for example "8085" for a setting of 8085.
    ''' </summary>
    Public Shared ReadOnly Property TcpChannel() As String
        Get
            Return m_tcpChannel.ToString()
        End Get
    End Property

    ''' <summary>
    ''' A fixed name; nothing in this class changes it.
    ''' </summary>
    Public Shared ReadOnly Property ApplicationName() As String
        Get
            Return m_applicationName
        End Get
    End Property
    ''' <summary>
    ''' All members are Shared, so an instance carries no state.
    ''' </summary>
    Public Sub New()
    End Sub
    Public Shared Sub Start()

        ' Set before the counters, the configuration and any service registration.
        EncryptionParameters.EncodingLevelGranted = eEncodingLevel.SPM_Server_Level

        ' Runs before the services are registered, so RSSPM constructors can find the counters,
        ' each of which restarts at zero. Remoting is configured from the file only after this
        ' call, and this code opens no channel itself, so any TCP listener must come from that
        ' file.
        RSSPM.SetupSPMServerPerformancesCategory()

        ' Configure the remoting :
        RemotingConfiguration.Configure(My.Settings.REMOTE_CONFIG_FILE)

        ' Register the RS :
        RemotingConfiguration.RegisterWellKnownServiceType( _
                                    GetType(RSPN), _
                                    "RSPN", _
                                    WellKnownObjectMode.SingleCall _
                                    )

        ' SingleCall creates a new service object for each remote call. Instance fields, such as
        ' the access object in RSRepairRequisition, are therefore never shared between calls or
        ' clients, and a client must use the registered URI string to reach each type.
        RemotingConfiguration.RegisterWellKnownServiceType( _
                                   GetType(RSConfigBD), _
                                   "RSCONFIGBD", _
                                   WellKnownObjectMode.SingleCall _
                                   )

        RemotingConfiguration.RegisterWellKnownServiceType( _
                                   GetType(RSCache), _
                                   "RSCACHE", _
                                   WellKnownObjectMode.SingleCall)

        ' Configure communication to free requests
        RemotingConfiguration.RegisterWellKnownServiceType( _
                                 GetType(RSFreeRequest), _
                                 "RSFreeRequest", _
                                 WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                                 GetType(RSRate), _
                                 "RSRate", _
                                 WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                                GetType(RSUser), _
                                "RSUser", _
                                WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                                 GetType(RSGroup), _
                                 "RSGroup", _
                                 WellKnownObjectMode.SingleCall)
        RemotingConfiguration.RegisterWellKnownServiceType( _
                                 GetType(RSDelivery), _
                                 "RSDelivery", _
                                WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                                 GetType(RSDocType), _
                                 "RSDocType", _
                                 WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                                 GetType(RSReceipt), _
                                 "RSReceipt", _
                                 WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                                 GetType(RSRequisition), _
                                 "RSRequisition", _
                                 WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                                 GetType(RSPO), _
                                 "RSPO", _
                                 WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                                 GetType(RSPays), _
                                 "RSPAYS", _
                                 WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                                 GetType(RSRFQ), _
                                "RSRFQ", _
                                WellKnownObjectMode.SingleCall)


        RemotingConfiguration.RegisterWellKnownServiceType( _
                           GetType(RSCounter), _
                           "RSCOUNTER", _
                           WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                           GetType(RSErrorInfo), _
                           "RSERRORINFO", _
                           WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                           GetType(RSSite), _
                           "RSSITE", _
                           WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                      GetType(RSStore), _
                      "RSSTORE", _
                      WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                          GetType(RSPersonnalData), _
                          "RSPERSONNALDATA", _
                          WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                        GetType(RSGeneralData), _
                        "RSGENERALDATA", _
                          WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                        GetType(RSContact), _
                        "RSCONTACT", _
                          WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                        GetType(RSCoord), _
                        "RSCOORD", _
                          WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                        GetType(RSCustomer), _
                        "RSCUSTOMER", _
                          WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                        GetType(RSVendor), _
                        "RSVENDOR", _
                          WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                        GetType(RSForwardAgent), _
                        "RSFORWARDAGENT", _
                          WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                        GetType(RSCustomerInvoice), _
                        "RSCUSTOMERINVOICE", _
                          WellKnownObjectMode.SingleCall)

        ' This registers KIT.RSWorkOrder under RSWORKORDER, while RSWO below is a different type
        ' with its own URI.
        RemotingConfiguration.RegisterWellKnownServiceType( _
                        GetType(KIT.RSWorkOrder), _
                        "RSWORKORDER", _
                          WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                         GetType(RSVendorInvoice), _
                         "RSVENDORINVOICE", _
                           WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                         GetType(RSRepairQuot), _
                         "RSREPAIRQUOT", _
                           WellKnownObjectMode.SingleCall)


        RemotingConfiguration.RegisterWellKnownServiceType( _
                         GetType(RSRepairRequisition), _
                         "RSREPAIRREQUISITION", _
                           WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                         GetType(RSQuotation), _
                         "RSQUOTATION", _
                           WellKnownObjectMode.SingleCall)


        RemotingConfiguration.RegisterWellKnownServiceType( _
                           GetType(RSReq), _
                           "RSReq", _
                           WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                           GetType(RSRepairReq), _
                           "RSRepairReq", _
                           WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                           GetType(RSRepairCmdFour), _
                           "RSRepairCmdFour", _
                           WellKnownObjectMode.SingleCall)


        RemotingConfiguration.RegisterWellKnownServiceType( _
                           GetType(RSExcClient), _
                           "RSExcClient", _
                           WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType( _
                           GetType(RSExcFour), _
                           "RSExcFour", _
                           WellKnownObjectMode.SingleCall)


        RemotingConfiguration.RegisterWellKnownServiceType( _
                         GetType(RSCustomerInvoiceNew), _
                         "RSCustomerInvoiceNew", _
                           WellKnownObjectMode.SingleCall)

        RemotingConfiguration.RegisterWellKnownServiceType(GetType(RSWO), "RSWO", WellKnownObjectMode.SingleCall)
        RemotingConfiguration.RegisterWellKnownServiceType(GetType(RS_TestFacture), "RS_TestFacture", WellKnownObjectMode.SingleCall)

        ' Singleton means one CSGrid instance is created on first use and then shared by every
        ' client and call, so its state outlives individual requests.
        RemotingConfiguration.RegisterWellKnownServiceType( _
                          GetType(CSGrid), _
                          "CSGrid", _
                           WellKnownObjectMode.Singleton)

        '-------------------------------------------------------------------------------
        '  Mise à jour automatique des taux de change :
        '-------------------------------------------------------------------------------
        RemotingConfiguration.RegisterWellKnownServiceType( _
                          GetType(CSExchangeRateAutoUpdate), _
                          "SPM Server - Exchange Rates Service", _
                           WellKnownObjectMode.Singleton)

        Dim ServerFullURL_TCP As String = "tcp://localhost:" + TcpChannel + "/"

        ' Activator.GetObject only builds a proxy and does not contact the server. Remoting
        ' creates the Singleton instance at the first call made through that proxy.
        Dim objServer As CSExchangeRateAutoUpdate

        ' Instanciate the server with the generated URL, and create a remote instance of it
        objServer = _
            DirectCast( _
                Activator.GetObject(GetType(CSExchangeRateAutoUpdate), _
                                    ServerFullURL_TCP + "SPM Server - Exchange Rates Service"), _
                CSExchangeRateAutoUpdate _
                      )

        ' This first call through the proxy makes the exchange-rate singleton exist as soon as the
        ' server starts, without waiting for a client. If nothing listens on that port, the
        ' exception propagates out of Start.
        objServer.CreateInstance()
    End Sub
End Class
