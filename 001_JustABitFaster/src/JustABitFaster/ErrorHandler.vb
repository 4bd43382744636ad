''' <summary>
''' Unhandled errors (see My.MyApplication) are sent to the report server through the service's
''' SendReport; the program goes on.
''' </summary>
Public Module ErrorHandler
    Public Sub HandleError(message As String, stack As String)
        JustABitFaster.Service.Globals.SendReport(message, stack)
    End Sub
End Module
