' Runs the daily exchange-rate import as a service. A one-minute timer checks the settings and,
' once per day after the configured time, calls update, which fills the rates through CRate inside
' one database transaction. The settings hold the schedule, the mode, the last attempt time and
' the operational date; the other members read or write them and save at once. m_updating, set
' under m_updateLock, keeps a timer run and a manual run from overlapping.
Imports AMS_BCE_RatesReader

Public Class CSExchangeRateAutoUpdate
    Inherits CSSPM
    Private WithEvents m_Timer As Timers.Timer
    Private m_updating As Boolean
    Private m_modeDev As Boolean
    Private ReadOnly m_updateLock As New Object
    Public Const C_ServiceName As String = "SPM Server - Exchange Rates Service"
    Public Sub New()
        m_updating = False
        m_modeDev = False
        ' Ticks every 60000 ms; System.Timers.Timer raises Elapsed on a thread-pool thread, which
        ' is why update takes a lock.
        m_Timer = New Timers.Timer(60000)
        m_Timer.Start()
        WriteEvent("Service STARTED", EventLogEntryType.Information, False)
    End Sub

    Public Sub CreateInstance()

    End Sub

    Public Sub setModeDev()
        m_modeDev = True
        ' In dev mode the timer stops, so updates happen only when update is called directly.
        m_Timer.Stop()
    End Sub
    Public Function isModeDev() As Boolean
        Return m_modeDev
    End Function

    Private Sub m_Timer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles m_Timer.Elapsed
        If IsUpdateNeeded() = True Then
            update(False)
        End If

    End Sub
    Function update(ByVal manual As Boolean) As eRecuperationStatus
        Return update(getModeUpdate, manual)

    End Function

    Dim mycdbaccess As AMS_DBTools.CDBAccess
    Public Sub TEST()
        mycdbaccess = New AMS_DBTools.CDBAccess
        mycdbaccess.openBase()
        Try
            mycdbaccess.executeRequeteAction("select * from utilisateur", -1)
        Finally
            mycdbaccess.closeBase()
        End Try

    End Sub

    Function update(ByVal mode As eRecuperationMode, ByVal manual As Boolean) As eRecuperationStatus

        ' The check and the set happen under one lock, so two callers cannot both start; the
        ' second gets AlreadyUpdating.
        SyncLock m_updateLock
            If m_updating = True Then
                WriteEvent("Updating rates... Already updating !", EventLogEntryType.Warning, False)
                Return eRecuperationStatus.AlreadyUpdating
            End If
            m_updating = True
        End SyncLock

        WriteEvent("Updating rates(" & mode.ToString & ")...", EventLogEntryType.Information, False)
        Dim result As Boolean = False
        Dim db As New AMS_DBTools.CDBAccess
        Dim rate As CRate
        Try
            rate = New CRate()
            rate.setDbAccess(db)
            db.openBase()
            db.BeginTransaction()
            rate.UpdateCompensationRates(mode)
            db.CommitTransaction()
            result = True
            ' IsUpdateNeeded compares this stamp with today, so writing it stops further automatic
            ' runs until the next day.
            My.Settings.DateLastExchangeRateAutoUpdate = Date.Now
            If m_modeDev = True Then
                My.Settings.DateOperationnelle = Date.Now.Date
            Else
                My.Settings.DateOperationnelle = Date.Now.Date.AddDays(1)
            End If
            My.Settings.Save()


            WriteEvent("Update completed", EventLogEntryType.Information, False)
        Catch ex As Exception
            ' The stamp is written on failure too, so the timer does not retry a failed automatic
            ' run on the same day.
            My.Settings.DateLastExchangeRateAutoUpdate = Date.Now
            My.Settings.Save()
            WriteEvent("Update not completed : " & vbNewLine & ex.ToString, EventLogEntryType.Error, Not manual)
            m_updating = False
            db.RollBackTransaction()
            db.closeBase()
            ' Manual callers get the exception; automatic runs fall through and return Error.
            If manual = True Then Throw ex
        Finally
            db.closeBase()
            m_updating = False
        End Try

        If result = True Then Return eRecuperationStatus.OK
        Return eRecuperationStatus.Error

    End Function

    Private Function IsUpdateNeeded() As Boolean

        If m_updating = True Then Return False
        If My.Settings.AutoUpdate = False Then Return False
        Dim isNeeded As Boolean = False
        ' For example, with AutoUpdateTime at 06:00 and the last stamp on an earlier day, ticks
        ' before 06:00 return False and the first tick from 06:00 on returns True.
        If My.Settings.DateLastExchangeRateAutoUpdate.Date <> Date.Now.Date Then
            If Date.Now.TimeOfDay >= My.Settings.AutoUpdateTime.TimeOfDay Then
                isNeeded = True
            End If
        End If

        Return isNeeded
    End Function
    Function getUpdateTime() As DateTime
        Return My.Settings.AutoUpdateTime
    End Function

    Sub setUpdateTime(ByVal dt As DateTime)
        My.Settings.AutoUpdateTime = dt
        My.Settings.Save()
    End Sub
    Function GetLastUpdate() As DateTime
        Return My.Settings.DateLastExchangeRateAutoUpdate
    End Function
    Function getDateOperationnelle() As DateTime
        Return My.Settings.DateOperationnelle
    End Function
    Function setDateOperationnelle(ByVal dt As DateTime)
        My.Settings.DateOperationnelle = dt
        My.Settings.Save()

    End Function

    Function getModeUpdate() As eRecuperationMode
        ' The stored integer setting is cast straight to eRecuperationMode.
        Return CType(My.Settings.Update_0_Daily__1_90days, eRecuperationMode)
    End Function
    Function IsAutoUpdate() As Boolean
        Return My.Settings.AutoUpdate
    End Function
    Sub SetModeUpdate(ByVal mode As eRecuperationMode)
        My.Settings.Update_0_Daily__1_90days = mode
        My.Settings.Save()
    End Sub

    Sub SetAutoUpdate(ByVal ONOFF As Boolean)
        My.Settings.AutoUpdate = ONOFF
        My.Settings.Save()
    End Sub

    Function IsAutoUpdateUpToDate() As Boolean
        ' Also reports True while an update runs or when AutoUpdate is off, since IsUpdateNeeded
        ' returns False in those cases.
        Return Not IsUpdateNeeded()
    End Function

    Sub ResetLastUpdateDate()
        ' Nothing stores Date.MinValue, which never equals today, so the next tick at or after
        ' AutoUpdateTime runs an update.
        My.Settings.DateLastExchangeRateAutoUpdate = Nothing
        My.Settings.Save()
    End Sub



    Public Overrides Function GetServiceName() As String
        Return C_ServiceName
    End Function

End Class
