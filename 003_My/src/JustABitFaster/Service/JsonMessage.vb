' Carries a command, its message text and string parameters.
Namespace JustABitFaster.Service
Public Class JsonMessage
    Public Command As String
    Public Message As String
    Public Parameters() As String
End Class


End Namespace
