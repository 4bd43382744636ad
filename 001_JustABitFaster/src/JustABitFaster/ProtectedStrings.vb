Namespace JustABitFaster
''' <summary>
''' The texts Activation uses: request fields, the licence server's answers and addresses, the
''' licence file, the machine's identifiers. The addresses follow the setting LicenseServer.
''' </summary>
Public NotInheritable Class ProtectedStrings
    Public Shared ReadOnly Property NoValue As String = ""
    Public Shared ReadOnly Property ProductCode As String = "JustABitFaster"
    Public Shared ReadOnly Property VersionSeparator As String = "."
    Public Shared ReadOnly Property NoDateText As String = "none"

    Public Shared ReadOnly Property StatusLicensedText As String = "Licensed"
    Public Shared ReadOnly Property StatusBlockedText As String = "Blocked"
    Public Shared ReadOnly Property StatusUnlicensedText As String = "Unlicensed"
    Public Shared ReadOnly Property StatusTrialText As String = "Trial"
    Public Shared ReadOnly Property StatusErrorText As String = "Error"
    Public Shared ReadOnly Property ConnectionErrorPrefix As String = "The licence server could not be reached: "

    ' Licence file (in the data folder), encrypted with this passphrase.
    Public Shared ReadOnly Property LicenseFileName As String = "license.dat"
    ''' <summary>
    ''' The passphrase is the key text for the licence file's encryption, so changing it leaves an
    ''' existing license.dat unreadable under the new value.
    ''' </summary>
    Public Shared ReadOnly Property LicensePassphrase As String = "JustABitFaster licence file"

    ' Machine identifiers: registry (local machine) and WMI.
    Public Shared ReadOnly Property ProductKeyPath As String = "SOFTWARE\Microsoft\Windows NT\CurrentVersion"
    ''' <summary>
    ''' Value names read under ProductKeyPath in the local machine hive; they are used only as
    ''' names.
    ''' </summary>
    Public Shared ReadOnly Property ProductIdValue1 As String = "DigitalProductId"
    Public Shared ReadOnly Property ProductIdValue2 As String = "DigitalProductId4"
    Public Shared ReadOnly Property ProductIdValue3 As String = "ProductId"
    Public Shared ReadOnly Property ProductIdValue4 As String = "DigitalProductId4"
    Public Shared ReadOnly Property ProductIdValue5 As String = "DigitalProductId"
    ''' <summary>
    ''' MachineGuid under this key is read from the local machine hive, like ProductKeyPath.
    ''' </summary>
    Public Shared ReadOnly Property SystemIdKeyPath As String = "SOFTWARE\Microsoft\Cryptography"
    Public Shared ReadOnly Property SystemIdValue As String = "MachineGuid"
    ''' <summary>
    ''' A composite format: {0} takes a property and {1} a WMI class, so formatting it with
    ''' HardwareProperty1 and HardwareClass1 gives "SELECT SerialNumber FROM Win32_BaseBoard".
    ''' </summary>
    Public Shared ReadOnly Property WmiQueryFormat As String = "SELECT {0} FROM {1}"
    Public Shared ReadOnly Property HardwareClass1 As String = "Win32_BaseBoard"
    Public Shared ReadOnly Property HardwareClass2 As String = "Win32_BIOS"
    ''' <summary>
    ''' SerialNumber is a property of both Win32_BaseBoard and Win32_BIOS.
    ''' </summary>
    Public Shared ReadOnly Property HardwareProperty1 As String = "SerialNumber"
    Public Shared ReadOnly Property HardwareClass3 As String = "Win32_Processor"
    ''' <summary>
    ''' ProcessorId belongs to Win32_Processor; a machine with several processors returns one row
    ''' per processor.
    ''' </summary>
    Public Shared ReadOnly Property HardwareProperty3 As String = "ProcessorId"

    ' Request fields.
    Public Shared ReadOnly Property ProductField As String = "product"
    Public Shared ReadOnly Property VersionField As String = "version"
    Public Shared ReadOnly Property CodeField As String = "code"
    Public Shared ReadOnly Property InstallationIdField As String = "installation"
    Public Shared ReadOnly Property LicenseKeyField As String = "key"
    Public Shared ReadOnly Property ActivationCodeField As String = "activation"
    Public Shared ReadOnly Property MachineField As String = "machine"
    Public Shared ReadOnly Property ProductIdField As String = "productid"
    Public Shared ReadOnly Property SystemIdField As String = "systemid"
    Public Shared ReadOnly Property Hardware1Field As String = "hw1"
    Public Shared ReadOnly Property Hardware2Field As String = "hw2"
    Public Shared ReadOnly Property Hardware3Field As String = "hw3"

    ' The server's answers.
    Public Shared ReadOnly Property OkResponse As String = "OK"
    Public Shared ReadOnly Property ErrorResponse As String = "ERROR"
    Public Shared ReadOnly Property KnownResponse As String = "KNOWN"
    Public Shared ReadOnly Property BlockedResponse As String = "BLOCKED"
    Public Shared ReadOnly Property TrialResponse As String = "TRIAL"
    Public Shared ReadOnly Property TrialEndedResponse As String = "TRIALENDED"
    Public Shared ReadOnly Property TrialActiveResponse As String = "ACTIVE"
    Public Shared ReadOnly Property TrialExpiredResponse As String = "EXPIRED"

    ' The request itself.
    Public Shared ReadOnly Property UserAgentText As String = "JustABitFaster"
    ''' <summary>
    ''' The method and content type go together: the form-encoded fields are sent as the POST body,
    ''' not in the address.
    ''' </summary>
    Public Shared ReadOnly Property PostMethod As String = "POST"
    Public Shared ReadOnly Property FormContentType As String = "application/x-www-form-urlencoded"

    ''' <summary>
    ''' Each address is LicenseServer with a fixed suffix appended directly and no separator
    ''' inserted. LicenseServer must therefore end with a slash, or the suffix fuses with its last
    ''' path segment. The setting is read on every call, so a changed LicenseServer applies to the
    ''' next request without a restart.
    ''' </summary>
    Public Shared Function RegisterUrl() As String
        Return JustABitFaster.Settings.Current.LicenseServer & "register"
    End Function
    Public Shared Function VerifyUrl() As String
        Return JustABitFaster.Settings.Current.LicenseServer & "verify"
    End Function
    Public Shared Function ActivateUrl() As String
        Return JustABitFaster.Settings.Current.LicenseServer & "activate"
    End Function
    Public Shared Function DeactivateUrl() As String
        Return JustABitFaster.Settings.Current.LicenseServer & "deactivate"
    End Function
    Public Shared Function DetailsUrl() As String
        Return JustABitFaster.Settings.Current.LicenseServer & "details"
    End Function
    Public Shared Function CheckUrl() As String
        Return JustABitFaster.Settings.Current.LicenseServer & "check"
    End Function
    ''' <summary>
    ''' The last of the seven addresses; all of them share the same base, so one setting moves every
    ''' request to another server.
    ''' </summary>
    Public Shared Function TrialUrl() As String
        Return JustABitFaster.Settings.Current.LicenseServer & "trial"
    End Function
End Class
End Namespace
