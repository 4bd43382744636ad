Imports System.Collections.Specialized
Imports System.IO
Imports System.Management
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Web
Imports System.Xml
Imports System.Xml.Serialization
Imports Microsoft.Win32

Namespace JustABitFaster
''' <summary>
''' Holds one machine's license, trial and update state. The constructor fingerprints the machine,
''' and the load, save and server calls all read and write the same public fields, so callers read
''' Status, TrialState and ServerMessage after each call.
''' </summary>
Public Class Activation
    ''' <summary>
    ''' StatusText also maps 3 to the trial text, and it maps any other value, including the 4 set
    ''' by the trial branches, to the error text.
    ''' </summary>
    Public Const StatusLicensed As Integer = 1
    Public Const StatusBlocked As Integer = 2
    Public Const StatusUnlicensed As Integer = 0
    Public Const StatusUnknown As Integer = -1

    ''' <summary>
    ''' None of the methods here refer to the Mode constants, but the literal integers used for
    ''' Status share these values.
    ''' </summary>
    Public Const ModeLicensed As Integer = 1
    Public Const ModeBlocked As Integer = 2
    Public Const ModeTrial As Integer = 3
    Public Const ModeError As Integer = 4
    Public Const ModeNone As Integer = 0

    ''' <summary>
    ''' Each identity field starts as ProtectedStrings.NoValue, so comparisons and query building
    ''' have a string even before CollectMachineInfo or LoadLicense fill it.
    ''' </summary>
    Public LicenseKey As String = ProtectedStrings.NoValue()
    Public ActivationCode As String = ProtectedStrings.NoValue()
    Public MachineName As String = ProtectedStrings.NoValue()
    ''' <summary>
    ''' ProductId has no initial value; only CollectMachineInfo sets it.
    ''' </summary>
    Public ProductId As String
    Public SystemId As String = ProtectedStrings.NoValue()
    Public HardwareId1 As String = ProtectedStrings.NoValue()
    Public HardwareId3 As String = ProtectedStrings.NoValue()
    Public HardwareId2 As String = ProtectedStrings.NoValue()
    Public ProductCode As String = ProtectedStrings.ProductCode()
    Public VersionText As String = My.Application.Info.Version.Major & ProtectedStrings.VersionSeparator() & My.Application.Info.Version.Minor & ProtectedStrings.VersionSeparator() & My.Application.Info.Version.Revision
    Public OwnerName As String = ProtectedStrings.NoValue()
    Public OwnerEmail As String = ProtectedStrings.NoValue()
    Public SeatCount As Integer
    Public SeatsUsed As Integer
    Public ExpiryDate As Date
    ''' <summary>
    ''' 0 means unlicensed until LoadLicense or a server call sets it.
    ''' </summary>
    Public Status As Integer = 0
    Public LatestVersion As String
    Public UpdateUrl As String
    Public UpdateInfo As String
    Public UpdateAvailable As Boolean
    Public MaintenanceDate As DateTime

    ''' <summary>
    ''' -1 means no trial information, and ResetState sets it back to this. The trial branches set 1
    ''' for active and 2 for ended or expired, and CheckTrial sets 0 on an OK reply.
    ''' </summary>
    Public TrialState As Integer = -1
    Public TrialText As String = ProtectedStrings.NoValue()
    Public TrialDate As Date
    Public ServerMessage As String = ProtectedStrings.NoValue()
    ''' <summary>
    ''' Holds the encrypted Base64 text exactly as it was written to or read from the license file.
    ''' </summary>
    Public LicenseData As String = ProtectedStrings.NoValue()

    ''' <summary>
    ''' Clears the result of the previous check before an online or trial request, so values from an
    ''' earlier call can't mix into the new result. The license key, activation code and machine
    ''' identity stay untouched.
    ''' </summary>
    Private Function ResetState()
        Status = 0
        TrialState = -1
        TrialText = ProtectedStrings.NoValue()
        TrialDate = Date.MinValue
        ServerMessage = ProtectedStrings.NoValue()
        Return True
    End Function

    ''' <summary>
    ''' Fingerprinting runs on every construction, so LoadLicense and each request compare and send
    ''' the identifiers of the current machine.
    ''' </summary>
    Public Sub New()
        CollectMachineInfo()
    End Sub

    ''' <summary>
    ''' Maps the numeric Status to display text and returns it untyped, as an Object holding a
    ''' String.
    ''' </summary>
    Public Function StatusText()
        Dim text As String = ProtectedStrings.NoValue()
        Select Case Status
            Case 1
                text = ProtectedStrings.StatusLicensedText()
            Case 2
                text = ProtectedStrings.StatusBlockedText()
            Case 0
                text = ProtectedStrings.StatusUnlicensedText()
            Case 3
                text = ProtectedStrings.StatusTrialText()
            Case Else
                text = ProtectedStrings.StatusErrorText()
        End Select
        Return text
    End Function

    Public Function CollectMachineInfo()
        ' Each identifier can fail on its own: a failing step leaves that field at its previous
        ' value, and the remaining steps still run.
        On Error Resume Next
        MachineName = Environment.MachineName
        ProductId = GetProductId()
        SystemId = GetSystemId()
        ' The first two WMI queries read the same property name from different classes; the third
        ' query uses its own property.
        HardwareId1 = QueryWmi(ProtectedStrings.HardwareClass1(), ProtectedStrings.HardwareProperty1())
        HardwareId2 = QueryWmi(ProtectedStrings.HardwareClass2(), ProtectedStrings.HardwareProperty1())
        HardwareId3 = QueryWmi(ProtectedStrings.HardwareClass3(), ProtectedStrings.HardwareProperty3())
        Return True
    End Function

    ''' <summary>
    ''' Writes fourteen values in a fixed order that LoadLicense reads back by index. The order is
    ''' key, activation code, product code, owner name, owner email, trial state, trial date and
    ''' trial text, followed by the six machine identifiers in slots 8 to 13.
    ''' </summary>
    Public Function SaveLicense()
        Dim values As New List(Of String)
        Dim writer As New StringWriter()
        ' Serializing the list itself gives an XML array of strings, which LoadLicense restores
        ' with a serializer for the same type.
        Dim serializer As New XmlSerializer(values.GetType)
        values.Add(LicenseKey)
        values.Add(ActivationCode)
        values.Add(ProductCode)
        values.Add(OwnerName)
        values.Add(OwnerEmail)
        values.Add(CStr(TrialState))
        ' CStr formats the date with the current culture, so the stored text depends on regional
        ' settings.
        values.Add(CStr(TrialDate))
        values.Add(TrialText)
        values.Add(MachineName)
        values.Add(ProductId)
        values.Add(SystemId)
        values.Add(HardwareId1)
        ' HardwareId3 is written before HardwareId2. LoadLicense compares slot 12 with HardwareId3
        ' and slot 13 with HardwareId2, which matches this order.
        values.Add(HardwareId3)
        values.Add(HardwareId2)
        serializer.Serialize(writer, values)
        ' The XML is encrypted with the fixed passphrase. The Base64 result is kept in LicenseData
        ' and also written to disk, replacing any existing file.
        LicenseData = Encrypt(writer.ToString(), ProtectedStrings.LicensePassphrase())
        File.WriteAllText(Globals.Paths.DataFolder & ProtectedStrings.LicenseFileName(), LicenseData)
        Return True
    End Function

    ''' <summary>
    ''' Reads and decrypts the license file and restores the key, code, owner and trial text. Status
    ''' then depends on how many stored machine identifiers still match. Any exception, such as a
    ''' missing file or bad data, is swallowed and leaves the fields as they were, and the method
    ''' always returns True.
    ''' </summary>
    Public Function LoadLicense()
        Try
            LicenseData = File.ReadAllText(Globals.Paths.DataFolder & ProtectedStrings.LicenseFileName())
            If LicenseData.Length > 0 Then
                Dim xml As String = Decrypt(LicenseData, ProtectedStrings.LicensePassphrase())
                Dim settings As New XmlReaderSettings
                ' Character checking is turned off, so the reader accepts characters that XML
                ' would normally reject.
                settings.CheckCharacters = False
                Dim serializer As New XmlSerializer(GetType(List(Of String)))
                Dim values As List(Of String) = CType(serializer.Deserialize(XmlReader.Create(New StringReader(xml), settings)), List(Of String))
                LicenseKey = values.Item(0)
                ActivationCode = values.Item(1)
                ' Slot 2 (product code) and slots 5 and 6 (trial state and date) are not copied
                ' back into fields.
                OwnerName = values.Item(3)
                OwnerEmail = values.Item(4)
                TrialText = values.Item(7)
                ' Counts how many of the six stored identifiers equal the ones just collected.
                ' This allows some hardware change without losing the license.
                Dim matches As Integer = 0
                If values.Item(8) = MachineName Then matches += 1
                If values.Item(9) = ProductId Then matches += 1
                If values.Item(10) = SystemId Then matches += 1
                If values.Item(11) = HardwareId1 Then matches += 1
                If values.Item(12) = HardwareId3 Then matches += 1
                If values.Item(13) = HardwareId2 Then matches += 1
                ' Fewer than three matches marks the license blocked and returns before the file
                ' is rewritten. For example, if the machine name, product id and system id match
                ' but all three hardware ids changed, matches is 3 and the license is kept.
                If matches < 3 Then
                    Status = 2
                    Return True
                End If
                ' Licensed needs a key that is not blank after trimming and an activation code
                ' that is not empty; otherwise the status is unlicensed.
                If values.Item(0).Trim.Length > 0 AndAlso values.Item(1).Length > 0 Then
                    Status = 1
                Else
                    Status = 0
                End If
                ' A blank key with a stored trial state of 0 or more overrides Status to 4 and
                ' marks the trial active. And, unlike AndAlso, evaluates both sides, so slot 5
                ' must parse as a number even when a key is present. If it doesn't parse, control
                ' goes to the empty Catch after Status has already been set.
                If values.Item(0).Trim.Length = 0 And CDbl(values.Item(5)) > -1 Then
                    Status = 4 : TrialState = 1
                End If
                ' With three to five matches the file is rewritten, so the current identifiers
                ' replace the stored ones. For example, after one disk change matches is 5, and
                ' the new id is saved so the next load matches all six. Slots 5 and 6 were not
                ' restored, so the rewritten file takes the trial state and date from the current
                ' fields.
                If matches < 6 Then
                    SaveLicense()
                End If
            Else
                Status = 0
            End If
        Catch
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Reloads from disk on every call, so a changed or deleted file is seen at once. Only Status 1
    ''' counts; trial and blocked both give False.
    ''' </summary>
    Public Function IsLicensed()
        LoadLicense()
        If Status = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Posts the product code, the given code and the installation id. An OK reply puts the object
    ''' into trial status 4 and returns OK, and a known reply is returned as is. Anything else,
    ''' including no reply, returns the error response string.
    ''' </summary>
    Public Function Register(code As String)
        ' Parsing an empty string gives an encoding name-value collection whose ToString produces
        ' a URL-encoded form body. Every request in this class builds its data this way.
        Dim query As NameValueCollection = HttpUtility.ParseQueryString(String.Empty)
        query.Add(ProtectedStrings.ProductField(), ProductCode)
        query.Add(ProtectedStrings.CodeField(), code)
        query.Add(ProtectedStrings.InstallationIdField(), Globals.InstallationId)
        Dim data As String = query.ToString()
        Dim response As String = PostRequest(ProtectedStrings.RegisterUrl(), data)
        If response IsNot Nothing Then
            If response = ProtectedStrings.OkResponse() Then
                Status = 4 : TrialState = 1
                Return ProtectedStrings.OkResponse()
            End If
            If response = ProtectedStrings.KnownResponse() Then
                Return ProtectedStrings.KnownResponse()
            End If
        End If
        Return ProtectedStrings.ErrorResponse()
    End Function

    ''' <summary>
    ''' Does the same check as Register but without the installation id. Only an OK reply returns
    ''' True and sets the trial status.
    ''' </summary>
    Public Function Verify(code As String)
        Dim query As NameValueCollection = HttpUtility.ParseQueryString(String.Empty)
        query.Add(ProtectedStrings.ProductField(), ProductCode)
        query.Add(ProtectedStrings.CodeField(), code)
        Dim data As String = query.ToString()
        Dim response As String = PostRequest(ProtectedStrings.VerifyUrl(), data)
        If response IsNot Nothing AndAlso response = ProtectedStrings.OkResponse() Then
            Status = 4 : TrialState = 1
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends the key and all six identifiers. The first line of the reply is split on colons: the
    ''' second part holds the result word, and the third holds either the activation code or the
    ''' server message.
    ''' </summary>
    Public Function Activate()
        Dim query As NameValueCollection = HttpUtility.ParseQueryString(String.Empty)
        query.Add(ProtectedStrings.ProductField(), ProductCode)
        query.Add(ProtectedStrings.LicenseKeyField(), LicenseKey)
        query.Add(ProtectedStrings.MachineField(), MachineName)
        query.Add(ProtectedStrings.ProductIdField(), ProductId)
        query.Add(ProtectedStrings.SystemIdField(), SystemId)
        query.Add(ProtectedStrings.Hardware1Field(), HardwareId1)
        query.Add(ProtectedStrings.Hardware3Field(), HardwareId3)
        query.Add(ProtectedStrings.Hardware2Field(), HardwareId2)
        Dim data As String = query.ToString()
        Dim response As String = PostRequest(ProtectedStrings.ActivateUrl(), data)
        If response IsNot Nothing Then
            ' The first line must have at least three colon-separated parts; with fewer, the index
            ' access throws out of this method.
            Dim parts() As String = response.Split(ControlChars.Lf)(0).Split(":"c)
            If parts(1) = ProtectedStrings.OkResponse() Then
                ' Details are fetched before the activation code is assigned, so that request
                ' carries the previous ActivationCode. Status is then set to 1 whatever status the
                ' details reply gave.
                GetLicenseDetails()
                ActivationCode = parts(2)
                Status = 1
                Return True
            End If
            ' Only a failed activation keeps the server message, and Status is not changed.
            ServerMessage = parts(2)
        End If
        Return False
    End Function

    ''' <summary>
    ''' On an OK reply the key and code are cleared, Status becomes unlicensed and the license file
    ''' is deleted. An error reply stores the message. Any other reply, or no reply, returns False
    ''' without changes.
    ''' </summary>
    Public Function Deactivate()
        Dim query As NameValueCollection = HttpUtility.ParseQueryString(String.Empty)
        query.Add(ProtectedStrings.ProductField(), ProductCode)
        query.Add(ProtectedStrings.LicenseKeyField(), LicenseKey)
        query.Add(ProtectedStrings.MachineField(), MachineName)
        query.Add(ProtectedStrings.ActivationCodeField(), ActivationCode)
        query.Add(ProtectedStrings.ProductIdField(), ProductId)
        query.Add(ProtectedStrings.SystemIdField(), SystemId)
        query.Add(ProtectedStrings.Hardware1Field(), HardwareId1)
        query.Add(ProtectedStrings.Hardware3Field(), HardwareId3)
        query.Add(ProtectedStrings.Hardware2Field(), HardwareId2)
        Dim data As String = query.ToString()
        Dim response As String = PostRequest(ProtectedStrings.DeactivateUrl(), data)
        If response IsNot Nothing Then
            Dim parts() As String = response.Split(ControlChars.Lf)(0).Split(":"c)
            If parts(1) = ProtectedStrings.OkResponse() Then
                LicenseKey = ProtectedStrings.NoValue()
                ActivationCode = ProtectedStrings.NoValue()
                Status = 0
                ' File.Delete does nothing when the file is missing, so deactivating twice doesn't
                ' throw here.
                File.Delete(Globals.Paths.DataFolder & ProtectedStrings.LicenseFileName())
                Return True
            End If
            If parts(1) = ProtectedStrings.ErrorResponse() Then
                ServerMessage = parts(2)
                Return False
            End If
        End If
        Return False
    End Function

    Public Function GetLicenseDetails()
        Dim query As NameValueCollection = HttpUtility.ParseQueryString(String.Empty)
        query.Add(ProtectedStrings.LicenseKeyField(), LicenseKey)
        query.Add(ProtectedStrings.MachineField(), MachineName)
        query.Add(ProtectedStrings.ActivationCodeField(), ActivationCode)
        query.Add(ProtectedStrings.ProductIdField(), ProductId)
        query.Add(ProtectedStrings.SystemIdField(), SystemId)
        query.Add(ProtectedStrings.Hardware1Field(), HardwareId1)
        query.Add(ProtectedStrings.Hardware3Field(), HardwareId3)
        query.Add(ProtectedStrings.Hardware2Field(), HardwareId2)
        Dim data As String = query.ToString()
        Dim response As String = PostRequest(ProtectedStrings.DetailsUrl(), data)
        If response IsNot Nothing Then
            Dim lines() As String = response.Split(ControlChars.Lf)
            If lines(0).Split(":"c)(1) = ProtectedStrings.OkResponse() Then
                SeatCount = CInt(lines(2))
                SeatsUsed = CInt(lines(3))
                OwnerName = lines(4)
                OwnerEmail = lines(5)
                ' CDate parses with the current culture.
                ExpiryDate = CDate(lines(6))
                ' A missing eighth line, or one equal to NoValue, leaves Status unchanged.
                If lines.Count() >= 8 AndAlso lines(7).ToString() <> ProtectedStrings.NoValue() Then
                    Status = CInt(lines(7))
                End If
            End If
            Return True
        Else
            Return False
        End If
    End Function

    Public Function CheckOnline()
        ResetState()
        Dim query As NameValueCollection = HttpUtility.ParseQueryString(String.Empty)
        query.Add(ProtectedStrings.ProductField(), ProductCode)
        query.Add(ProtectedStrings.VersionField(), VersionText)
        query.Add(ProtectedStrings.LicenseKeyField(), LicenseKey)
        query.Add(ProtectedStrings.ActivationCodeField(), ActivationCode)
        query.Add(ProtectedStrings.MachineField(), MachineName)
        query.Add(ProtectedStrings.ProductIdField(), ProductId)
        query.Add(ProtectedStrings.SystemIdField(), SystemId)
        query.Add(ProtectedStrings.Hardware1Field(), HardwareId1)
        query.Add(ProtectedStrings.Hardware3Field(), HardwareId3)
        query.Add(ProtectedStrings.Hardware2Field(), HardwareId2)
        Dim data As String = query.ToString()
        Dim response As String = PostRequest(ProtectedStrings.CheckUrl(), data)
        If response IsNot Nothing Then
            Dim lines() As String = response.Split(ControlChars.Lf)
            Dim parts() As String = lines(0).Split(":"c)
            ' The result word is the first colon part here, unlike Activate and Deactivate, where
            ' it is the second.
            Select Case parts(0)
                Case ProtectedStrings.OkResponse()
                    Status = 1
                Case ProtectedStrings.TrialEndedResponse()
                    Status = 3
                    TrialState = 2
                    ServerMessage = parts(1)
                    ' An ended trial is saved, so TrialState 2 is written to the license file.
                    SaveLicense()
                Case ProtectedStrings.TrialResponse()
                    Status = 3
                    TrialState = 1
                Case ProtectedStrings.BlockedResponse()
                    Status = 2
                    ServerMessage = parts(1)
                    ' A blocked reply removes the local license file. The next LoadLicense then
                    ' fails on the read and leaves Status as it was.
                    File.Delete(Globals.Paths.DataFolder & ProtectedStrings.LicenseFileName())
                Case Else
                    ' Any unrecognised first word gives Status 4, which StatusText shows as the
                    ' error text.
                    Status = 4
            End Select
            LatestVersion = lines(2)
            UpdateInfo = lines(4)
            UpdateUrl = lines(5)
            ' CBool accepts "True", "False" or numeric text; any other text throws.
            UpdateAvailable = CBool(lines(3))
            ' The maintenance date is read only when there are exactly seven lines. The NoDateText
            ' marker maps to DateTime.MinValue.
            If lines.Count() = 7 Then
                MaintenanceDate = If(lines(6) = ProtectedStrings.NoDateText(), DateTime.MinValue, DateTime.Parse(lines(6)))
            End If
            ' A message longer than one character is shown in a modal box, so this call waits for
            ' the user whenever the server sends one.
            If ServerMessage.Length > 1 Then
                MsgBox(ServerMessage, MsgBoxStyle.Exclamation)
            End If
            Return True
        Else
            Return False
        End If
    End Function

    Public Function CheckTrial()
        ResetState()
        Dim query As NameValueCollection = HttpUtility.ParseQueryString(String.Empty)
        query.Add(ProtectedStrings.ProductField(), ProductCode)
        query.Add(ProtectedStrings.MachineField(), MachineName)
        query.Add(ProtectedStrings.ProductIdField(), ProductId)
        query.Add(ProtectedStrings.SystemIdField(), SystemId)
        query.Add(ProtectedStrings.Hardware1Field(), HardwareId1)
        query.Add(ProtectedStrings.Hardware3Field(), HardwareId3)
        query.Add(ProtectedStrings.Hardware2Field(), HardwareId2)
        Dim data As String = query.ToString()
        Dim response As String = PostRequest(ProtectedStrings.TrialUrl(), data)
        ' The reply is compared with NoValue here, while the other request methods test for
        ' Nothing.
        If response <> ProtectedStrings.NoValue() Then
            Dim lines() As String = response.Split(ControlChars.Lf)
            Dim state As String = lines(0).Split(":"c)(0)
            Select Case state
                Case ProtectedStrings.OkResponse()
                    TrialState = 0
                Case ProtectedStrings.TrialExpiredResponse()
                    TrialState = 2
                Case ProtectedStrings.TrialActiveResponse()
                    TrialState = 1
            End Select
            TrialText = lines(1)
            ' CDate uses the current culture, and a reply with fewer than three lines throws here.
            TrialDate = CDate(lines(2))
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends data as a form POST and returns the whole reply body. On any failure, including HTTP
    ''' error statuses that make GetResponse throw, it shows a message box and returns Nothing.
    ''' Every server method relies on that Nothing to detect failure.
    ''' </summary>
    Private Function PostRequest(url As String, data As String)
        ' Setting the protocol applies to the whole process, so it affects every later request in
        ' the application, not only this one.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        Try
            Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
            Dim postBytes As Byte() = Encoding.UTF8.GetBytes(data)
            request.UserAgent = ProtectedStrings.UserAgentText()
            request.Method = ProtectedStrings.PostMethod()
            request.ContentType = ProtectedStrings.FormContentType()
            ' The length is the UTF-8 byte count, which can be larger than the character count
            ' when the data holds non-ASCII characters.
            request.ContentLength = postBytes.Length
            Dim postStream As Stream = request.GetRequestStream()
            postStream.Write(postBytes, 0, postBytes.Length)
            postStream.Close()
            Dim instream As Stream = CType(request.GetResponse(), HttpWebResponse).GetResponseStream()
            Dim text As String = New StreamReader(instream).ReadToEnd()
            instream.Close()
            If text IsNot Nothing Then
                Return text
            End If
        Catch ex As Exception
            MsgBox(ProtectedStrings.ConnectionErrorPrefix() & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Tries two binary registry values under the same key, converting each to hex, and falls back
    ''' to a third value read as a string. Any exception, such as a missing key or value, gives
    ''' NoValue.
    ''' </summary>
    Private Function GetProductId()
        Dim value As String = ProtectedStrings.NoValue()
        Try
            Dim baseKey As RegistryKey
            ' The registry view matches the OS bitness, so a 32-bit process still reads the 64-bit
            ' hive on 64-bit Windows.
            If Environment.Is64BitOperatingSystem = True Then
                baseKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
            Else
                baseKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32)
            End If
            value = ToHex(CType(baseKey.OpenSubKey(ProtectedStrings.ProductKeyPath()).GetValue(ProtectedStrings.ProductIdValue1()), Byte()))
            ' A fallback runs only when the earlier result equals NoValue or is Nothing.
            If value = ProtectedStrings.NoValue() Or value = Nothing Then
                value = ToHex(CType(baseKey.OpenSubKey(ProtectedStrings.ProductKeyPath()).GetValue(ProtectedStrings.ProductIdValue2()), Byte()))
            End If
            If value = ProtectedStrings.NoValue() Or value = Nothing Then
                value = CStr(baseKey.OpenSubKey(ProtectedStrings.ProductKeyPath()).GetValue(ProtectedStrings.ProductIdValue3()))
            End If
        Catch ex As Exception
            value = ProtectedStrings.NoValue()
        End Try
        Return value
    End Function

    ''' <summary>
    ''' Reads a string value from a different key first, then falls back to two binary values under
    ''' the product key. Any exception gives NoValue.
    ''' </summary>
    Private Function GetSystemId()
        Dim value As String = ProtectedStrings.NoValue()
        Try
            Dim baseKey As RegistryKey
            If Environment.Is64BitOperatingSystem = True Then
                baseKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
            Else
                baseKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32)
            End If
            value = baseKey.OpenSubKey(ProtectedStrings.SystemIdKeyPath()).GetValue(ProtectedStrings.SystemIdValue()).ToString
            If value = ProtectedStrings.NoValue() Or value = Nothing Then
                value = ToHex(CType(baseKey.OpenSubKey(ProtectedStrings.ProductKeyPath()).GetValue(ProtectedStrings.ProductIdValue4()), Byte()))
            End If
            If value = ProtectedStrings.NoValue() Or value = Nothing Then
                value = ToHex(CType(baseKey.OpenSubKey(ProtectedStrings.ProductKeyPath()).GetValue(ProtectedStrings.ProductIdValue5()), Byte()))
            End If
        Catch ex As Exception
            value = ProtectedStrings.NoValue()
        End Try
        Return value
    End Function

    ''' <summary>
    ''' Builds a WMI query from a format string, property first and class second, and returns the
    ''' first object's property as trimmed text. No result, a null property or a query error all
    ''' give NoValue through the Catch.
    ''' </summary>
    Private Function QueryWmi(className As String, propertyName As String)
        Dim result As Object
        Try
            Dim searcher As New ManagementObjectSearcher(String.Format(ProtectedStrings.WmiQueryFormat(), propertyName, className))
            result = searcher.Get().Cast(Of Object)().ElementAtOrDefault(0)(propertyName).ToString.Trim
        Catch ex As Exception
            result = ProtectedStrings.NoValue()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Hex doesn't pad, so bytes below 16 give a single digit; for example {&amp;H0A, &amp;HFF}
    ''' becomes "AFF". The builder capacity is only a size hint.
    ''' </summary>
    Private Function ToHex(bytes() As Byte) As String
        Dim builder As New StringBuilder(bytes.Length * 2)
        For Each b As Byte In bytes
            builder.Append(Hex(b))
        Next
        Return builder.ToString
    End Function

    ''' <summary>
    ''' Derives a 32-byte AES key from the MD5 hash of the passphrase. The 16-byte hash fills bytes
    ''' 0 to 15 and is then copied again into bytes 15 to 30, so byte 15 holds hash byte 0 and byte
    ''' 31 stays zero. The text is ASCII-encoded, encrypted in ECB mode with the default PKCS7
    ''' padding, and Base64-encoded.
    ''' </summary>
    Private Function Encrypt(text As String, passphrase As String) As String
        Dim aes As New RijndaelManaged()
        Dim md5 As New MD5CryptoServiceProvider()
        Dim key(31) As Byte
        Dim hash() As Byte = md5.ComputeHash(Encoding.ASCII.GetBytes(passphrase))
        Array.Copy(hash, 0, key, 0, 16)
        Array.Copy(hash, 0, key, 15, 16)
        aes.Key = key
        aes.Mode = CipherMode.ECB
        Dim transform As ICryptoTransform = aes.CreateEncryptor
        Dim input() As Byte = Encoding.ASCII.GetBytes(text)
        Return Convert.ToBase64String(transform.TransformFinalBlock(input, 0, input.Length))
    End Function

    ''' <summary>
    ''' Mirrors Encrypt with the same key derivation and mode, so only text made by Encrypt with the
    ''' same passphrase decrypts. Other input throws a FormatException or CryptographicException,
    ''' which LoadLicense swallows.
    ''' </summary>
    Private Function Decrypt(text As String, passphrase As String) As String
        Dim aes As New RijndaelManaged()
        Dim md5 As New MD5CryptoServiceProvider()
        Dim key(31) As Byte
        Dim hash() As Byte = md5.ComputeHash(Encoding.ASCII.GetBytes(passphrase))
        Array.Copy(hash, 0, key, 0, 16)
        Array.Copy(hash, 0, key, 15, 16)
        aes.Key = key
        aes.Mode = CipherMode.ECB
        Dim transform As ICryptoTransform = aes.CreateDecryptor
        Dim input() As Byte = Convert.FromBase64String(text)
        ' ASCII decoding matches the encoding in Encrypt; any non-ASCII characters became question
        ' marks before encryption.
        Return Encoding.ASCII.GetString(transform.TransformFinalBlock(input, 0, input.Length))
    End Function

End Class
End Namespace
