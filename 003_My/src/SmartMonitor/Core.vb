Namespace SmartMonitor
''' <summary>
''' The service's parts as the SMART check reaches them: the log, the settings document and the
''' pipe the notifier reads.
''' </summary>
Public Class Core
    Public Shared DebugMode As Boolean = False
    Public Shared Pipe As New JustABitFaster.Service.PipeServer("JinxBot")

    Public Shared Sub Log(pText As String)
        JustABitFaster.Service.Globals.WriteLog(pText)
    End Sub

    Public Class Settings
        Inherits JustABitFaster.Settings
    End Class
End Class
End Namespace
