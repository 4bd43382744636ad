Imports JustABitFaster
Imports Xunit

Namespace Tests001
''' <summary>
''' Activation's own rules. No test gives a licence an activation code, so none is ever valid.
''' </summary>
Public Class LicenceTests
    ''' <summary>
    ''' Gui.Run deletes the licence file first, so the file read here can only be the one
    ''' SaveLicense has just written.
    ''' </summary>
    <Fact>
    Public Sub LicenceFileRoundTripsEncryptedInTheDataFolder()
        Gui.Run(Sub(shown)
            Dim saved As New Activation With {.LicenseKey = "JABF-TEST-KEY", .OwnerName = "Tester"}
            saved.SaveLicense()
            ' The raw key must not appear in the file text, yet LoadLicense must recover both key
            ' and owner from it.
            Assert.DoesNotContain("JABF-TEST-KEY", IO.File.ReadAllText(Gui.LicenceFile))
            Dim loaded As New Activation
            loaded.LoadLicense()
            Assert.Equal({"JABF-TEST-KEY", "Tester"}, {loaded.LicenseKey, loaded.OwnerName})
            ' A loaded key alone stays unlicensed because no activation code was ever set, and
            ' License.CheckLicense must agree.
            Assert.Equal(Activation.StatusUnlicensed, loaded.Status)
            Assert.False(License.CheckLicense())
            Assert.Empty(shown)
        End Sub)
    End Sub

    ''' <summary>Of six stored machine identifiers three must match (the file is then rewritten).</summary>
    <Fact>
    Public Sub LicenceFromOtherHardwareIsBlocked()
        Gui.Run(Sub(shown)
            ' Three identifiers get a foreign value and the other three keep this machine's, so
            ' exactly three of six match.
            Dim moved As New Activation With {.LicenseKey = "JABF-TEST-KEY", .MachineName = "elsewhere", .ProductId = "elsewhere", .SystemId = "elsewhere"}
            moved.SaveLicense()
            Dim before = IO.File.ReadAllText(Gui.LicenceFile)
            Dim threeMatch As New Activation
            threeMatch.LoadLicense()
            Assert.Equal(Activation.StatusUnlicensed, threeMatch.Status)
            ' Three matches are still accepted, but loading must rewrite the file, so its text has
            ' to change.
            Assert.NotEqual(before, IO.File.ReadAllText(Gui.LicenceFile))

            ' A fourth foreign identifier leaves only two matching, below the threshold, so the
            ' result turns from unlicensed to blocked.
            moved.HardwareId1 = "elsewhere"
            moved.SaveLicense()
            Dim twoMatch As New Activation
            ' twoMatch never calls LoadLicense, so IsLicensed must read the file itself to reach
            ' StatusBlocked.
            Assert.False(twoMatch.IsLicensed())
            Assert.Equal(Activation.StatusBlocked, twoMatch.Status)
            Assert.Empty(shown)
        End Sub)
    End Sub

    ''' <summary>The settings page shows the server's refusal, or that it cannot be reached.</summary>
    <Fact>
    Public Sub RefusedActivationShowsTheServersMessage()
        ' The answer puts the path before ":ERROR:", so Activation sees a request, the state ERROR
        ' and then the message.
        Using server As New LoopbackServer(Function(path) path & ":ERROR:This licence key is not valid.")
            Gui.Run(Sub(shown)
                Settings.Current.LicenseServer = server.Address
                Dim licence As New Activation With {.LicenseKey = "JABF-TEST-KEY"}
                Assert.False(licence.Activate())
                Assert.Equal("This licence key is not valid.", licence.ServerMessage)
                ' A refusal must leave no activation code and status 0.
                Assert.Equal({"", "0"}, {licence.ActivationCode, CStr(licence.Status)})
                Dim request = server.Requests.Single()
                Assert.StartsWith("activate ", request)
                Assert.Contains("key=JABF-TEST-KEY", request)

                ' The License entry point uses the same server, shows the message as a dialog
                ' (caught in shown) and writes no licence file.
                License.strLicenseKey = "JABF-TEST-KEY"
                Assert.False(License.ActivateLicense())
                Assert.Equal({"This licence key is not valid."}, shown)
                Assert.False(IO.File.Exists(Gui.LicenceFile))
            End Sub)
        End Using
        Gui.Run(Sub(shown)
            ' Once FreeAddress's probe stops, nothing listens on that port, so the connection
            ' fails and the one dialog must begin with the connection-error prefix.
            Settings.Current.LicenseServer = LoopbackServer.FreeAddress()
            Assert.False(New Activation With {.LicenseKey = "JABF-TEST-KEY"}.Activate())
            Assert.StartsWith(ProtectedStrings.ConnectionErrorPrefix, Assert.Single(shown))
        End Sub)
    End Sub
End Class
End Namespace
