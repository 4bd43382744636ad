Namespace Common.ChangeTracker
''' <summary>
''' Marks that a tweak changed and gets the settings, where the tweak pages record their switches,
''' written.
''' </summary>
Public Class [Shared]
    Private Shared ReadOnly Instance As New [Shared]
    Public Changed As Boolean

    Public Shared Function GetInstance() As [Shared]
        Return Instance
    End Function

    Public Sub MarkChanged(sender As Object, e As EventArgs)
        Changed = True
        JustABitFaster.Settings.SaveSettings()
    End Sub
End Class
End Namespace
