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
        While True
            Using pipe As New NamedPipeServerStream(_name, PipeDirection.Out)
                pipe.WaitForConnection()
                SyncLock _clientGone
                    _writer = New StreamWriter(pipe, New Text.UTF8Encoding(False)) With {.AutoFlush = True}
                End SyncLock
                _clientGone.WaitOne()
            End Using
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
