' Lets the user edit drive-health alert thresholds and SMTP details, and send a test email using
' whatever is typed. Load fills the controls from Settings.Current.DriveHealth, and closing the
' form, including with Escape, writes them back and saves. Both notify toggles refuse to turn on
' while Ui.SMTPType is False. The temperature boxes accept only digits and backspace. The test
' send reads the text boxes rather than the saved settings, so unsaved edits can be tried before
' closing.
Imports System.ComponentModel
Imports FontAwesome.Sharp
Imports MailKit.Net.Smtp
Imports MailKit.Security
Imports MimeKit
Imports Bunifu.Utils

Namespace JustABitFaster
''' <summary>
''' Edits the drive-health alert settings held in Settings.Current.DriveHealth. Load copies them into the
''' controls and Closing copies them back, so both handlers must list the same fields.
''' </summary>
Public Class frmSMARTPreferences

    Private Sub frmSMARTPreferences_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        ' CInt parses the box text back into a number, so "55" becomes 55.
        Settings.Current.DriveHealth.HDDTemperatureAlert = CInt(txtHDDTemp.Text)
        Settings.Current.DriveHealth.SSDTemperatureAlert = CInt(txtSSDTemp.Text)
        Settings.Current.DriveHealth.HealthAlertEmail = btnSMARTEmailNotify.Checked
        Settings.Current.DriveHealth.TemperatureAlertEmail = btnTempEmailNotify.Checked
        Settings.Current.DriveHealth.EmailServer = txtServer.Text
        Settings.Current.DriveHealth.EmailPort = txtPort.Text
        Settings.Current.DriveHealth.EmailUsername = txtUsername.Text
        Settings.Current.DriveHealth.EmailPassword = txtPassword.Text
        Settings.Current.DriveHealth.EmailRecipient = txtRecipient.Text
        Settings.Current.DriveHealth.EmailSender = txtSender.Text

        ' All fields are assigned before SaveSettings, so the whole set is persisted together.
        Settings.SaveSettings()
    End Sub

    Private Sub frmSMARTPreferences_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        ' Close raises Closing, so pressing Escape also saves the current values.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmSMARTPreferences_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The integer setting is converted implicitly to text, so 55 shows as "55", which the CInt
        ' on close reads back as 55.
        txtHDDTemp.Text = Settings.Current.DriveHealth.HDDTemperatureAlert
        txtSSDTemp.Text = Settings.Current.DriveHealth.SSDTemperatureAlert
        btnSMARTEmailNotify.Checked = Settings.Current.DriveHealth.HealthAlertEmail
        btnTempEmailNotify.Checked = Settings.Current.DriveHealth.TemperatureAlertEmail
        txtServer.Text = Settings.Current.DriveHealth.EmailServer
        txtPort.Text = Settings.Current.DriveHealth.EmailPort
        txtUsername.Text = Settings.Current.DriveHealth.EmailUsername
        txtPassword.Text = Settings.Current.DriveHealth.EmailPassword
        txtRecipient.Text = Settings.Current.DriveHealth.EmailRecipient
        txtSender.Text = Settings.Current.DriveHealth.EmailSender

    End Sub

    Private Sub btnTempEmailNotify_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btnTempEmailNotify.CheckedChanged
        ' Setting Checked back to False raises CheckedChanged again; on that pass Checked is
        ' False, so the message appears only once and the toggle stays off.
        If Ui.SMTPType = False And btnTempEmailNotify.Checked Then
            btnTempEmailNotify.Checked = False
            MsgBox(My.Resources.frmSMARTPrefMsgBox, MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btnSMARTEmailNotify_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btnSMARTEmailNotify.CheckedChanged
        ' Same guard as the temperature toggle: unchecking re-enters this handler with Checked
        ' False, which ends the chain.
        If Ui.SMTPType = False And btnSMARTEmailNotify.Checked Then
            btnSMARTEmailNotify.Checked = False
            MsgBox(My.Resources.frmSMARTPrefMsgBox, MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub txtHDDTemp_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) _
        Handles txtHDDTemp.KeyPress
        ' Key code 8 is backspace, which is let through so digits can be deleted.
        If Not Asc(e.KeyChar) = 8 Then
            ' Comparisons bind tighter than Not, so this rejects any key below "0" or above "9";
            ' setting Handled keeps the character out of the box.
            If Not Asc(e.KeyChar) >= Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtSSDTemp_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) _
        Handles txtSSDTemp.KeyPress
        If Not Asc(e.KeyChar) = 8 Then
            If Not Asc(e.KeyChar) >= Asc("0") Or Asc(e.KeyChar) > Asc("9") Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub btnEmailTest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEmailTest.Click
        Me.Cursor = Cursors.WaitCursor

        Dim recipients As New List(Of String)

        ' Every field must be non-empty; the cursor is reset by hand here because the Finally
        ' below is not yet in effect.
        If txtUsername.Text.Length = 0 Or txtPassword.Text.Length = 0 Or txtPort.Text.Length = 0 _
            Or txtServer.Text.Length = 0 Or txtSender.Text.Length = 0 Or txtRecipient.Text.Length = 0 Then
            Me.Cursor = Cursors.Default
            MsgBox(My.Resources.HealthError, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' collect the comma separated recipients
        For Each recipient As String In txtRecipient.Text.Split(",").ToList()
            recipients.Add(recipient)
        Next

        ' The specific MailKit catches come before the general Exception catch, so authentication
        ' and SSL handshake failures get their own messages.
        Try
            Dim message As MimeMessage = New MimeMessage
            message.From.Add(New MailboxAddress(txtSender.Text, txtSender.Text))

            For Each recipient As String In recipients
                message.To.Add(New MailboxAddress(recipient.Trim(), recipient.Trim()))
            Next

            message.Subject = My.Resources.HealthAlertSubject

            Dim builder As BodyBuilder = New BodyBuilder
            ' The sender text fills the {0} placeholder in the emailTest resource.
            builder.HtmlBody = String.Format(My.Resources.emailTest, txtSender.Text)
            message.Body = builder.ToMessageBody()

            Using client = New SmtpClient
                ' With SecureSocketOptions.Auto, MailKit uses SSL on connect for port 465 and
                ' otherwise STARTTLS when the server offers it. CInt throws on non-numeric port
                ' text, and the general catch reports that.
                client.Connect(txtServer.Text, CInt(txtPort.Text), SecureSocketOptions.Auto)
                client.Authenticate(txtUsername.Text, txtPassword.Text)
                client.Send(message)
                client.Disconnect(True)
            End Using

            MsgBox(My.Resources.emailTestComplete, MsgBoxStyle.Information)

        Catch Err As MailKit.Security.AuthenticationException
            MsgBox(My.Resources.emailAuthFailure, MsgBoxStyle.Critical)
        Catch ssl As SslHandshakeException
            MsgBox(My.Resources.emailSslFailure, MsgBoxStyle.Critical)
        Catch ex As Exception
            MsgBox(My.Resources.emailGeneralFailure & " " & ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Finally resets the cursor whether the send succeeds or fails.
            Me.Cursor = Cursors.Default
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Label1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Label1.Click

    End Sub
End Class
End Namespace
