Namespace JustABitFaster
''' <summary>
''' The figures the dashboard's workers report to its labels.
''' </summary>
Public Class UpdaterValues
    Public CPULoad, PagefileUsage, DiskUsage, UsedPercentage As Double
    Public CPUQueue, ProcessesCount, AutostartCount As Integer
    Public TotalMemory, Processor, uptime, SweepAmount As String
End Class
End Namespace
