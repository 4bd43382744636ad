' Reports exceptions that escape the application through ErrorHandler.HandleError; domain-wide
' unhandled exceptions end the process after reporting, while Windows Forms UI-thread exceptions
' are reported and the application keeps running.
Imports Microsoft.VisualBasic.ApplicationServices

Namespace My

    Partial Friend Class MyApplication

        Public Sub CurrentDomain_UnhandledException(sender As Object, e As System.UnhandledExceptionEventArgs)
            Dim ex As Exception = CType(e.ExceptionObject, Exception)
            ErrorHandler.HandleError(ex.Message, ex.StackTrace)
            Environment.Exit(0)
        End Sub

        Public Sub Application_ThreadException(sender As Object, e As System.Threading.ThreadExceptionEventArgs)
            Dim ex As Exception = e.Exception
            ErrorHandler.HandleError(ex.Message, ex.StackTrace)
        End Sub

        Private Sub MyApplication_Startup(sender As Object, e As StartupEventArgs) Handles Me.Startup
            ' The handlers are attached during Startup, so exceptions raised before this event are
            ' not routed here.
            AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf CurrentDomain_UnhandledException
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf Application_ThreadException
        End Sub
    End Class
End Namespace
