' A dashboard form that starts three BackgroundWorkers on load and shows what they report. Updater
' samples performance counters, memory and process count in an endless loop, while DataLoader and
' SmartLoader each run once, for static system facts and drive health. Each worker passes its
' values as UserState and uses the progress percentage as a tag saying which fields are ready, not
' as real progress. The matching ProgressChanged handlers run on the UI thread, set labels and
' colours, and show panels once data exists. Both the first memory report and the drive report
' hide the shared spinner.
Imports System.ComponentModel
Imports System.Threading

Namespace JustABitFaster
Public Class frmDashboard
    ''' <summary>
    ''' Cleared at the first memory report (tag 30), so Updater hides the spinner only once.
    ''' </summary>
    Dim FirstUpdate As Boolean = True

    Sub frmDashboard_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' RunWorkerAsync returns at once, so the wait cursor shows only while the three workers
        ' are started.
        Me.Cursor = Cursors.WaitCursor
        DataLoader.RunWorkerAsync()
        Updater.RunWorkerAsync()
        SmartLoader.RunWorkerAsync()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Has no return type, so it returns Object; the value is always a String. Under 1 hour, 45m12s
    ''' gives "45m 12s". Under 2 days, 1d 3h 5m gives TotalHours 27.08 and "27h 5min". Otherwise, 3d
    ''' 4h 10m gives "3 " plus the days resource plus " 4h 10min".
    ''' </summary>
    Private Function FormatUptime(ts As System.TimeSpan)

        Dim timeStr As String

        If ts.TotalHours < 1 Then
            timeStr = ts.Minutes & "m " & ts.Seconds & "s"
        ElseIf ts.TotalDays < 2 Then
            timeStr = CInt(Math.Floor(ts.TotalHours)) & "h " & ts.Minutes & "min"
        Else
            timeStr = ts.Days & " " & My.Resources.days & " " & ts.Hours & "h " & ts.Minutes & "min"
        End If

        Return timeStr

    End Function

    ''' <summary>
    ''' Builds four counters once, then loops for the life of the process. The loop has no exit and
    ''' no cancellation check.
    ''' </summary>
    Private Sub Updater_DoWork(sender As Object, e As DoWorkEventArgs) Handles Updater.DoWork
        Dim pc1 As New PerformanceCounter
        pc1.CategoryName = a.m.듄뒭()
        pc1.CounterName = a.m.듄듥()
        pc1.InstanceName = a.m.듄뒥()

        Dim pc2 As New PerformanceCounter(a.m.듄뒙(), a.m.듄뒒(), a.m.듄뒥())
        Dim pc3 As New PerformanceCounter(a.m.듄뒟(), a.m.듄등(), a.m.듄뒥())
        Dim pc4 As New PerformanceCounter
        pc4.CategoryName = a.m.듄듭()
        pc4.CounterName = a.m.듄뒉()
        pc4.InstanceName = Nothing

        ' Each pass fills a new UpdaterValues, so the UI thread never reads one that a later pass
        ' is writing.
        Dim Values As UpdaterValues
        Dim TotalMemVar As ULong = 0
        Dim UsedMemVar As ULong = 0

        While True

            Try
                Values = New UpdaterValues
                'CPU Performance
                pc1.NextValue()
                pc2.NextValue()
                pc3.NextValue()
                pc4.NextValue()
                Thread.Sleep(1000)

                Values.CPULoad = Math.Round(pc1.NextValue(), 0)
                Values.PagefileUsage = Math.Round(pc2.NextValue(), 0)
                ' The raw value is scaled down tenfold before rounding, so 437 becomes 43.7 and
                ' then 44.
                Values.DiskUsage = Math.Round(pc3.NextValue() / 10, 0)
                Values.CPUQueue = CInt(pc4.NextValue())
                ' Tags 10, 30 and 20 are sent in that order, each after its fields are filled.
                Updater.ReportProgress(10, Values)

                Dim CompInfo As New Microsoft.VisualBasic.Devices.ComputerInfo
                TotalMemVar = CompInfo.TotalPhysicalMemory
                UsedMemVar = TotalMemVar - CompInfo.AvailablePhysicalMemory
                Values.TotalMemory = JustABitFaster.Service.DiskCleaner.FormatSize(UsedMemVar) & a.m.듄뒯() & JustABitFaster.Service.DiskCleaner.FormatSize(TotalMemVar)
                ' Math.Round rounds halves to even. For example, 8 GB used of 16 GB gives 50.
                Values.UsedPercentage = Math.Round((UsedMemVar / TotalMemVar) * 100, 0)
                Updater.ReportProgress(30, Values)

                Values.ProcessesCount = Process.GetProcesses.Count()
                Updater.ReportProgress(20, Values)
            Catch ex As Exception
            End Try

            ' With the earlier one-second sleep, a pass takes about 4.5 seconds plus its own work.
            ' An exception skips the rest of the pass but still reaches this sleep.
            Thread.Sleep(3500)
        End While
    End Sub

    Private Sub Updater_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles Updater.ProgressChanged
        ' Any failing statement is skipped, so a bad cast leaves the remaining labels unchanged.
        On Error Resume Next
        If (e.ProgressPercentage = 10) Then
            lblCpuLoad.Text = CType(e.UserState, UpdaterValues).CPULoad & a.m.뒾뒗()
            lblPagefileUsage.Text = CType(e.UserState, UpdaterValues).PagefileUsage & a.m.뒾뒗()
            lblDiskUsage.Text = CType(e.UserState, UpdaterValues).DiskUsage & a.m.뒾뒗()
            lblCPUQueue.Text = CType(e.UserState, UpdaterValues).CPUQueue

            ' CPU and disk use three bands: above 80 gets the first colour pair, 51 to 80 the
            ' second, and up to 50 the third. So 80 shows the middle band and 81 the top one.
            If CType(e.UserState, UpdaterValues).CPULoad > 80 Then
                PanelCPU.BackColor = Color.FromArgb(248, 215, 218)
                lblCpuLoad.ForeColor = Color.FromArgb(109, 21, 28)
            ElseIf CType(e.UserState, UpdaterValues).CPULoad > 50 Then
                PanelCPU.BackColor = Color.FromArgb(255, 243, 205)
                lblCpuLoad.ForeColor = Color.FromArgb(102, 98, 97)
            Else
                PanelCPU.BackColor = Color.FromArgb(209, 231, 221)
                lblCpuLoad.ForeColor = Color.FromArgb(10, 54, 34)
            End If
            If CType(e.UserState, UpdaterValues).DiskUsage > 80 Then
                PanelDisk.BackColor = Color.FromArgb(248, 215, 218)
                lblDiskUsage.ForeColor = Color.FromArgb(109, 21, 28)
            ElseIf CType(e.UserState, UpdaterValues).DiskUsage > 50 Then
                PanelDisk.BackColor = Color.FromArgb(255, 243, 205)
                lblDiskUsage.ForeColor = Color.FromArgb(102, 98, 97)
            Else
                PanelDisk.BackColor = Color.FromArgb(209, 231, 221)
                lblDiskUsage.ForeColor = Color.FromArgb(10, 54, 34)
            End If
            ' The pagefile has only two bands, with no middle colour.
            If CType(e.UserState, UpdaterValues).PagefileUsage > 80 Then
                PanelPagefile.BackColor = Color.FromArgb(248, 215, 218)
                lblPagefileUsage.ForeColor = Color.FromArgb(109, 21, 28)
            Else
                PanelPagefile.BackColor = Color.FromArgb(209, 231, 221)
                lblPagefileUsage.ForeColor = Color.FromArgb(10, 54, 34)
            End If

            PanelCPU.Visible = True
            PanelPagefile.Visible = True
            PanelDisk.Visible = True
            PanelCPUQueue.Visible = True
        End If
        If (e.ProgressPercentage = 20) Then
            lblProcessesCount.Text = CType(e.UserState, UpdaterValues).ProcessesCount
            PanelProcesses.Visible = True
        End If
        If (e.ProgressPercentage = 30) Then
            lblMemory.Text = CType(e.UserState, UpdaterValues).TotalMemory

            lblMemoryUsed.Text = CType(e.UserState, UpdaterValues).UsedPercentage & a.m.뒾뒗()

            ' Memory uses lower limits, 75 and 60, with the same three colour pairs.
            If CType(e.UserState, UpdaterValues).UsedPercentage > 75 Then
                PanelMemUsage.BackColor = Color.FromArgb(248, 215, 218)
                lblMemoryUsed.ForeColor = Color.FromArgb(109, 21, 28)
            ElseIf CType(e.UserState, UpdaterValues).UsedPercentage > 60 Then
                PanelMemUsage.BackColor = Color.FromArgb(255, 243, 205)
                lblMemoryUsed.ForeColor = Color.FromArgb(102, 98, 97)
            Else
                PanelMemUsage.BackColor = Color.FromArgb(209, 231, 221)
                lblMemoryUsed.ForeColor = Color.FromArgb(10, 54, 34)
            End If

            PanelMemUsage.Visible = True
        End If
        ' The spinner goes away at the first memory update, even if the drive list has not loaded
        ' yet.
        If (e.ProgressPercentage = 30) Then
            If FirstUpdate = True Then
                imgSpinner.Visible = False
                FirstUpdate = False
            End If
        End If
    End Sub

    Private Sub dgvDrives_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvDrives.RowsAdded

        On Error Resume Next

        ' Covers only the rows just added. RowIndex 3 with RowCount 2 visits rows 3 and 4.
        For row As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            With dgvDrives.Rows(row)
                ' The cell value is passed through two CallByName calls, and each result is
                ' compared against 65 and then 50 to pick the temperature colour.
                If CallByName(.Cells(2).Value, a.m.듄뒗(), CallType.Method, a.m.듄듍(), a.m.듐듂()) > 65 Then
                    .Cells(2).Style.ForeColor = Color.FromArgb(207, 0, 0)
                ElseIf CallByName(.Cells(2).Value, a.m.듄뒗(), CallType.Method, a.m.듄듍(), a.m.듐듂()) > 50 Then
                    .Cells(2).Style.ForeColor = Color.FromArgb(217, 112, 0)
                Else
                    .Cells(2).Style.ForeColor = Color.FromArgb(0, 142, 7)
                End If

                ' The state cell is matched against the same resources SmartLoader inserts; any
                ' other value keeps the default colour.
                If .Cells(1).Value = My.Resources.warning Then
                    .Cells(1).Style.ForeColor = Color.FromArgb(207, 0, 0)
                ElseIf .Cells(1).Value = My.Resources.qmark Then
                    .Cells(1).Style.ForeColor = Color.FromArgb(217, 112, 0)
                ElseIf .Cells(1).Value = My.Resources.check Then
                    .Cells(1).Style.ForeColor = Color.FromArgb(0, 142, 7)
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Runs once. On any exception nothing is reported, so the SMART panel stays hidden.
    ''' </summary>
    Private Sub SmartLoader_DoWork(sender As Object, e As DoWorkEventArgs) Handles SmartLoader.DoWork
        Try
            Dim SmartValues = New SmartMonitor.SmartReport(SmartMonitor.SmartCheckJob.GetSmart())
            SmartLoader.ReportProgress(100, SmartValues)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' One Values object gathers every field, and all four reports are sent even when a step fails,
    ''' with that step's field left unset.
    ''' </summary>
    Private Sub DataLoader_DoWork(sender As Object, e As DoWorkEventArgs) Handles DataLoader.DoWork
        Dim Values As New UpdaterValues
        ' CPU Name
        Try
            Dim processor As Object
            processor = GetObject(a.m.듄듨()).ExecQuery(a.m.들듯())
            ' Each result overwrites Processor, so the last row returned wins.
            For Each info In processor
                Values.Processor = CallByName(info, a.m.듐듉(), CallType.Get).ToString & a.m.듐듃() & CallByName(info, a.m.듄듗(), CallType.Get).ToString & a.m.듄듑()
            Next
        Catch ex As Exception
        End Try
        DataLoader.ReportProgress(a.m.듄듮(), Values)

        ' Uptime
        Try
            ' The Stopwatch timestamp divided by its frequency gives seconds, which is shown as
            ' uptime.
            Dim ts As TimeSpan = TimeSpan.FromSeconds(Stopwatch.GetTimestamp() / Stopwatch.Frequency)
            Values.uptime = FormatUptime(ts)
        Catch ex As Exception
        End Try
        DataLoader.ReportProgress(a.m.듄뒠(), Values)

        ' Autostart Apps
        Try
            Dim AutostartApps As New Functions.General()

            AutostartApps.load_autostart_apps()
            ' Counts the items that load_autostart_apps put into bsAutostartApps.
            Values.AutostartCount = AutostartApps.bsAutostartApps.Count
        Catch ex As Exception
        End Try
        DataLoader.ReportProgress(a.m.듄뒢(), Values)

        Try
            Dim cleaner As New JustABitFaster.Service.DiskCleaner
            cleaner.LoadLocations()
            ' LoadLocations must run before Scan, and TotalSize is read only after the scan.
            cleaner.Scan()
            Values.SweepAmount = JustABitFaster.Service.DiskCleaner.FormatSize(cleaner.TotalSize)
        Catch ex As Exception
        End Try
        DataLoader.ReportProgress(a.m.듄뒖(), Values)
    End Sub

    ''' <summary>
    ''' Tags 10 through 40 fill processor, uptime, autostart and cleaner fields. The system info
    ''' panel appears only at the uptime step.
    ''' </summary>
    Private Sub DataLoader_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles DataLoader.ProgressChanged
        If (e.ProgressPercentage = 10) Then
            lblProcessor.Text = CType(e.UserState, UpdaterValues).Processor
        End If
        If (e.ProgressPercentage = 20) Then
            lbluptime.Text = CType(e.UserState, UpdaterValues).uptime
            panelSysInfo.Visible = True
        End If
        If (e.ProgressPercentage = 30) Then
            lblAutostartApps.Text = CType(e.UserState, UpdaterValues).AutostartCount
            PanelAutostart.Visible = True
        End If
        If (e.ProgressPercentage = 40) Then
            lblPotentialSweep.Text = CType(e.UserState, UpdaterValues).SweepAmount
            PanelCleaner.Visible = True
        End If
    End Sub

    Private Sub SmartLoader_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles SmartLoader.ProgressChanged
        ' Tag 100 is the only report SmartLoader sends; it carries a SmartReport, not
        ' UpdaterValues.
        If (e.ProgressPercentage = 100) Then
            For Each drive As KeyValuePair(Of String, SmartMonitor.SmartDrive) In CType(e.UserState, SmartMonitor.SmartReport).Drives
                ' Adding a row raises RowsAdded, which colours the state and temperature cells.
                ' IIf evaluates both resources, and a failing drive shows the warning marker.
                dgvDrives.Rows.Add(
                drive.Value.Model & a.m.뒾듋() & drive.Value.Serial,
                IIf(drive.Value.Failing, My.Resources.warning, My.Resources.check),
                drive.Value.Temperature & a.m.듄듍())
            Next
            PanelSMART.Visible = True
            imgSpinner.Visible = False
            ' Clears the selection so no drive row shows as highlighted after loading.
            dgvDrives.ClearSelection()
        End If
    End Sub
End Class

End Namespace
