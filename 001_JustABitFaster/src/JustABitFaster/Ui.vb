Namespace JustABitFaster
Public Module Ui
    ''' <summary>True when mail can be sent: all six mail settings are filled in.</summary>
    Public ReadOnly Property SMTPType As Boolean
        Get
            With JustABitFaster.Settings.Current.DriveHealth
                Return .EmailServer <> "" And .EmailPort <> "" And .EmailUsername <> "" And .EmailPassword <> "" And .EmailSender <> "" And .EmailRecipient <> ""
            End With
        End Get
    End Property
End Module
End Namespace
