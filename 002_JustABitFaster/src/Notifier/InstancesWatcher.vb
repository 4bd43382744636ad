Imports System.IO
Imports System.IO.Pipes
Imports System.Threading

Namespace Notifier
''' <summary>
''' Client of the service's named pipe: every line the service writes is raised as one message.
''' </summary>
Public Class InstancesWatcher
    Implements IDisposable

    Private _pipe As NamedPipeClientStream
    Private _handler As EventHandler(Of MessageEventArgs)
    Private _ended As Boolean

    ''' <summary>
    ''' The pipe is opened by Start, which is given the name again.
    ''' </summary>
    Public Sub New(name As String)
    End Sub

    Public Sub OnMessage(handler As EventHandler(Of MessageEventArgs))
        _handler = handler
    End Sub

    Public Sub Start(name As String)
        _pipe = New NamedPipeClientStream(".", name, PipeDirection.In)
        Dim reader As New Thread(AddressOf ReadLines) With {.IsBackground = True}
        reader.Start()
    End Sub

    ''' <summary>
    ''' Waits a second for the service, then raises each line until the service goes. Either way
    ''' ends with HaveProcesses False, so the form's watchdog starts a new watcher.
    ''' </summary>
    Private Sub ReadLines()
        Try
            _pipe.Connect(1000)
            Dim lines As New StreamReader(_pipe, Text.Encoding.UTF8)
            Dim line As String = lines.ReadLine()
            While line IsNot Nothing
                _handler(Me, New MessageEventArgs(line))
                line = lines.ReadLine()
            End While
        Catch ex As Exception
        End Try
        _ended = True
    End Sub

    ''' <summary>
    ''' Raises the status line, which the form skips.
    ''' </summary>
    Public Sub StartStatusCheck()
        _handler(Me, New MessageEventArgs("JinxBot is running."))
    End Sub

    ''' <summary>
    ''' True while the service is being waited for or connected.
    ''' </summary>
    Public ReadOnly Property HaveProcesses As Boolean
        Get
            Return Not _ended
        End Get
    End Property

    Public Sub [Stop]()
        _pipe?.Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
    End Sub
End Class

Public Class MessageEventArgs
    Inherits EventArgs

    Public ReadOnly Property Message As String

    Public Sub New(message As String)
        Me.Message = message
    End Sub
End Class
End Namespace
