Imports Quartz
Imports Quartz.Impl

Namespace JustABitFaster.Service
''' <summary>
''' Runs the service's work: the log, the pipe the notifier reads, the SMART check on its schedule
''' and the disk cleaner on the settings' cleaner interval (minutes).
''' </summary>
Public Class WorkerHost
    ''' <summary>Minutes between two SMART checks.</summary>
    Public Const SmartInterval As Integer = 10
    Private Scheduler As IScheduler
    Private CleanerTimer As Threading.Timer

    Public Sub Start()
        TrimLog()
        WriteLog("Service started, version " & GetVersion())
        SmartMonitor.Core.Pipe.Start()
        Scheduler = New StdSchedulerFactory().GetScheduler().Result
        Scheduler.Start().Wait()
        If AppConfig.Options.Monitoring.DriveHealth Or AppConfig.Options.Monitoring.DriveTemperature Then
            Dim l_job As IJobDetail = JobBuilder.Create(Of SmartMonitor.SmartCheckJob)().Build()
            Dim l_trigger As ITrigger = TriggerBuilder.Create().StartNow().WithSimpleSchedule(Function(x) x.WithIntervalInMinutes(SmartInterval).RepeatForever()).Build()
            Scheduler.ScheduleJob(l_job, l_trigger).Wait()
            WriteLog("SMART check scheduled every " & SmartInterval & " minutes")
        End If
        If AppConfig.Options.Monitoring.Cleaner Then
            Dim l_interval As TimeSpan = TimeSpan.FromMinutes(AppConfig.Options.Cleaner.Interval)
            CleanerTimer = New Threading.Timer(AddressOf RunCleaner, Nothing, l_interval, l_interval)
            WriteLog("Cleaner scheduled every " & AppConfig.Options.Cleaner.Interval & " minutes")
        End If
    End Sub

    Public Sub RunCleaner(state As Object)
        Try
            Dim l_cleaner As New DiskCleaner
            l_cleaner.LoadLocations()
            l_cleaner.Scan()
            l_cleaner.Clean()
            WriteLog("Cleaner run: " & DiskCleaner.FormatSize(l_cleaner.TotalSize) & " found")
        Catch ex As Exception
            WriteLog("Cleaner failed: " & ex.Message)
        End Try
    End Sub
End Class

''' <summary>Starts a program; a missing one is reported in the log.</summary>
Public Class ProcessHelper
    Public Shared Sub Run(pPath As String, pArgs As String)
        Try
            Process.Start(pPath, pArgs)
        Catch ex As Exception
            WriteLog(pPath & ": " & ex.Message)
        End Try
    End Sub
End Class

Public Class UpdateChecker
End Class

Public Class MailHelper
End Class
End Namespace
