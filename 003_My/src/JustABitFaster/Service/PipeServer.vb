Imports System.IO
Imports System.IO.Pipes
Imports System.Threading

Namespace JustABitFaster.Service
''' <summary>
''' Serves the notifier on a named pipe: one client at a time, each Send is one UTF-8 line.
''' </summary>
Public Class PipeServer
    Private ReadOnly _name As String
    Private _writer As StreamWriter
    ' Set by Send when writing fails, so the accept loop takes the next client.
    Private ReadOnly _clientGone As New AutoResetEvent(False)

    Public Sub New(name As String)
        _name = name
    End Sub

    Public Sub Start()
        Dim acceptor As New Thread(AddressOf AcceptClients) With {.IsBackground = True}
        acceptor.Start()
    End Sub

    Private Sub AcceptClients()
        Dim pipe As New NamedPipeServerStream(_name, PipeDirection.Out, NamedPipeServerStream.MaxAllowedServerInstances)
        While True
            pipe.WaitForConnection()
            _writer = New StreamWriter(pipe, New Text.UTF8Encoding(False)) With {.AutoFlush = True}
            _clientGone.WaitOne()
            ' The next instance is made before the old one closes, so a notifier that is already
            ' connecting is kept.
            Dim gone As NamedPipeServerStream = pipe
            pipe = New NamedPipeServerStream(_name, PipeDirection.Out, NamedPipeServerStream.MaxAllowedServerInstances)
            gone.Dispose()
        End While
    End Sub

    ''' <summary>
    ''' Writes the line to the connected notifier; with none connected the line is dropped.
    ''' </summary>
    Public Sub Send(line As String)
        SyncLock _clientGone
            If _writer Is Nothing Then Return
            Try
                _writer.WriteLine(line)
            Catch ex As Exception
                _writer = Nothing
                _clientGone.Set()
            End Try
        End SyncLock
    End Sub
End Class
End Namespace
