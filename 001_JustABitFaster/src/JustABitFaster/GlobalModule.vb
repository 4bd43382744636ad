Namespace JustABitFaster
''' <summary>
''' What the Settings page applies on closing (licensed copy only): the scheduled task that runs
''' the optimizations, and the main window's buttons.
''' </summary>
Public Module GlobalModule
    Private Const TaskName As String = "JustABitFaster"

    ''' <summary>Runs schtasks and returns its exit code and output; -1 when it cannot start.</summary>
    Private Function Schtasks(args As String, Optional ByRef output As String = "") As Integer
        Try
            Dim l_info As New ProcessStartInfo("schtasks", args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .CreateNoWindow = True}
            Using l_process As Process = Process.Start(l_info)
                output = l_process.StandardOutput.ReadToEnd()
                l_process.WaitForExit()
                Return l_process.ExitCode
            End Using
        Catch
            Return -1
        End Try
    End Function

    ''' <summary>True when schtasks lists the task and its line does not say Disabled.</summary>
    Public Function CheckTaskSchedulerEnabled(name As String) As Boolean
        Dim l_output As String = ""
        If Schtasks("/Query /TN """ & name & """", l_output) <> 0 Then Return False
        Return l_output.Split(ControlChars.Lf).Any(Function(l) l.Contains(name) AndAlso Not l.Contains("Disabled"))
    End Function

    ''' <summary>Runs the task now, so the new settings take effect.</summary>
    Public Sub EnableOptimization()
        Schtasks("/Run /TN " & TaskName)
    End Sub

    ''' <summary>The task is off: ends a run of it that is still going.</summary>
    Public Sub DisableTaskSchedulerOptimizations()
        Schtasks("/End /TN " & TaskName)
    End Sub

    Public Sub EnableAllButtons()
        My.Forms.frmMain.EnableAllButtons()
    End Sub

    Public Sub DisableAllButtons()
        My.Forms.frmMain.DisableAllButtons()
    End Sub

    Public Sub RefreshMainForm()
        My.Forms.frmMain.RefreshMainForm()
    End Sub
End Module
End Namespace
