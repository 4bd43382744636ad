Imports Tests001
Imports Xunit

Namespace JustABitFaster.Tests
''' <summary>The main window's SMART preferences: its test e-mail, sent to the tests' mail server.</summary>
Public Class SmartTests
    ''' <summary>An empty mail field, a send to the mail server and a refused login each give their message.</summary>
    <Fact> Public Sub TestEmailReportsEachOutcome()
        Using smtp As New LocalSmtp()
            Gui.Run(Sub(shown)
                        For Each password In {"", "secret", "wrong"}
                            If password <> "" Then smtp.Fill(Settings.Current.DriveHealth, password)
                            Using form As New frmSMARTPreferences()
                                form.Show()
                                Gui.Find(Of Button)(form, "btnEmailTest").PerformClick()
                            End Using
                        Next
                        Assert.Equal({Gui.Res("HealthError"), Gui.Res("emailTestComplete"), Gui.Res("emailAuthFailure")}, shown)
                    End Sub)
            Assert.Equal(Gui.Res("HealthAlertSubject"), smtp.Take())
        End Using
    End Sub
End Class
End Namespace
