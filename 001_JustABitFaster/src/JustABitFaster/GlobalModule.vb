Namespace JustABitFaster
''' <summary>
''' What the Settings page applies on closing (licensed copy only): the scheduled task that runs
''' the optimizations, and the main window's buttons.
''' </summary>
Public Module GlobalModule
    Private Const TaskName As String = "JustABitFaster"

    ''' <summary>True when schtasks lists the task and its line does not say Disabled.</summary>
    Public Function CheckTaskSchedulerEnabled(name As String) As Boolean
        Return SCHTask("/Query /TN """ & name & """").Split(ControlChars.Lf).Any(Function(l) l.Contains(name) AndAlso Not l.Contains("Disabled"))
    End Function

    ''' <summary>Runs the task now, so the new settings take effect.</summary>
    Public Sub EnableOptimization()
        SCHTask("/Run /TN " & TaskName)
    End Sub

    ''' <summary>The task is off: ends a run of it that is still going.</summary>
    Public Sub DisableTaskSchedulerOptimizations()
        SCHTask("/End /TN " & TaskName)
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
