''' <summary>
''' Base class of the remoting services. The constructor gets the name through the overridable
''' GetServiceName before any subclass constructor has run, so an override must not depend on
''' subclass fields. It also forces en-US UI and formatting culture on the current thread and
''' increments both SPMServer counters, silently ignoring counter failures. WriteEvent logs under
''' that name and mails the same text only when sendMail is True and the type is not Information.
''' openBase and closeBase manage one spm_dba per instance; openBase throws if spm_dba is still set,
''' so each openBase needs a closeBase before the next one.
''' </summary>
Public MustInherit Class RSSPM
    Inherits System.MarshalByRefObject


#Region " Proprietes "
    Private m_PerfCountServices As PerformanceCounter
    Private m_PerfCountCreatedServices As PerformanceCounter
    Public MustOverride Function GetServiceName() As String

    Protected Sub openBase()
        If (spm_dba IsNot Nothing) Then
            Throw New Exception("RSSPM.openbase : spm_dba est déjà initialisée.")
        End If

        spm_dba = New DRADEREX_DBTools.CDBAccess
        spm_dba.openBase()
    End Sub

    Private m_ServiceName As String
    Public ReadOnly Property ServiceName() As String
        Get
            Return m_ServiceName
        End Get
    End Property

#End Region



    Protected Sub WriteEvent(ByVal msg As String, Optional ByVal type As EventLogEntryType = EventLogEntryType.Information, Optional ByVal sendMail As Boolean = False)
        Try
            EventLog.WriteEntry(m_ServiceName, msg, type)
        Catch
        End Try

        ' Event-log write failures are swallowed, so logging never stops the caller.
        If Not sendMail Then Return
        If type <> EventLogEntryType.Information Then
            Dim Subject As String = m_ServiceName & " - " & type.ToString()
            CMailer.sendMailFromServer(Subject, msg, False)
        End If
    End Sub

    Protected Sub closeBase()
        spm_dba.closeBase()
        spm_dba = Nothing
    End Sub

    Public Sub New()
        m_ServiceName = GetServiceName()

        System.Threading.Thread.CurrentThread.CurrentUICulture = _
                            New System.Globalization.CultureInfo("en-US")
        System.Threading.Thread.CurrentThread.CurrentCulture = _
                            New System.Globalization.CultureInfo("en-US")

        Try
            ' The counters are opened writable. If the SPMServer category does not exist, the
            ' exception is swallowed and construction continues with the counters left unset.
            m_PerfCountServices = New PerformanceCounter("SPMServer", "NumberOfServices", False)
            m_PerfCountCreatedServices = New PerformanceCounter("SPMServer", "CreatedServices", False)
            m_PerfCountServices.Increment()
            m_PerfCountCreatedServices.Increment()
        Catch

        End Try
    End Sub

    Public Shared Sub SetupSPMServerPerformancesCategory()
        Try
            If PerformanceCounterCategory.Exists("SPMServer") Then
                PerformanceCounterCategory.Delete("SPMServer")
            End If

            If Not PerformanceCounterCategory.Exists("SPMServer") Then
                Dim counters As New CounterCreationDataCollection()

                ' Create the counters.
                Dim Counter0 As New CounterCreationData
                Counter0.CounterType = PerformanceCounterType.NumberOfItems32
                Counter0.CounterName = "NumberOfServices"
                counters.Add(Counter0)

                Dim Counter1 As New CounterCreationData
                Counter1.CounterType = PerformanceCounterType.CounterDelta32
                Counter1.CounterName = "CreatedServices"
                counters.Add(Counter1)

                PerformanceCounterCategory.Create("SPMServer", "Spare Parts Manager Counters", counters)
            Else
                Debug.WriteLine("Category exists - SPMServer")
            End If

            Dim PerfCountServices As PerformanceCounter
            Dim PerfCountCreatedServices As PerformanceCounter
            PerfCountServices = New PerformanceCounter("SPMServer", "NumberOfServices", False)
            PerfCountCreatedServices = New PerformanceCounter("SPMServer", "CreatedServices", False)
            ' Both counters start from zero at each server start, since the category has just been
            ' recreated.
            PerfCountServices.RawValue = 0
            PerfCountCreatedServices.RawValue = 0
            PerfCountServices.Dispose()
            PerfCountCreatedServices.Dispose()
        Catch ex As Exception

        End Try

    End Sub
End Class
