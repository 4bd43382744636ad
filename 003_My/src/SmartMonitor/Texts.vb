Namespace SmartMonitor
''' <summary>The fixed texts of SmartCheckJob: log lines, the notifier's command and resource keys, and the raw-value format.</summary>
Friend Module Texts
    Function JobStarted() As String
        Return "SMART check started."
    End Function
    Function SmartReadFailed() As String
        Return "SMART data could not be read."
    End Function
    Function TemperatureWarningStart() As String
        Return "Temperature warning: "
    End Function
    Function SerialSeparator() As String
        Return " (serial "
    End Function
    Function TemperatureSeparator() As String
        Return ") is at "
    End Function
    Function TemperatureWarningEnd() As String
        Return " °C."
    End Function
    Function HealthWarningStart() As String
        Return "Health warning: "
    End Function
    Function HealthWarningEnd() As String
        Return ") reports a problem."
    End Function
    Function EmailNotConfigured() As String
        Return "E-mail is not configured, no e-mail sent."
    End Function
    Function EmailSent() As String
        Return "E-mail sent."
    End Function
    Function EmailAuthFailed() As String
        Return "E-mail authentication failed."
    End Function
    Function EmailSslFailed() As String
        Return "E-mail TLS handshake failed."
    End Function
    Function EmailErrorPrefix() As String
        Return "E-mail error: "
    End Function
    ''' <summary>The notifier's command: its toast takes the title of this name.</summary>
    Function DriveAlertCommand() As String
        Return "ShowInstancesWachterForm"
    End Function
    ''' <summary>The notifier's resource key: {0} model, {1} temperature.</summary>
    Function TemperatureAlertMessage() As String
        Return "DriveTemperatureAlert"
    End Function
    ''' <summary>The notifier's resource key: {0} model, {1} serial.</summary>
    Function HealthAlertMessage() As String
        Return "DriveHealthAlert"
    End Function
    Function TemperatureSubjectKey() As String
        Return "TemperatureAlertSubject"
    End Function
    Function TemperatureBodyKey() As String
        Return "TemperatureAlertBody"
    End Function
    Function HealthSubjectKey() As String
        Return "HealthAlertSubject"
    End Function
    Function HealthBodyKey() As String
        Return "HealthAlertBody"
    End Function
    ''' <summary>Raw values are 12 hex digits: all "0" is zero.</summary>
    Function PadChar() As String
        Return "0"
    End Function
    ''' <summary>The same digit, so the hex number stays intact.</summary>
    Function PadReplacement() As String
        Return "0"
    End Function
    Function NumberPrefix() As String
        Return "&H"
    End Function
End Module
End Namespace
