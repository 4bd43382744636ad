Namespace JustABitFaster.Service
Module Program
    ''' <summary>
    ''' The service's start: a console process that runs until it is stopped.
    ''' </summary>
    Sub Main()
        Worker = New WorkerHost
        Worker.Start()
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
End Namespace
