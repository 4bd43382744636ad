Imports System.ComponentModel
Imports System.Windows.Forms
Imports FontAwesome.Sharp

Namespace JustABitFaster.Notifications
''' <summary>
''' Borderless, always-on-top notice. Its public fields are read only in Load, so set them before
''' the form is shown.
''' </summary>
Public Class Toast
    ''' <summary>
    ''' How long (in seconds) until this toast will automatically dismiss itself.
    ''' Set to zero or less to disable autodismissal
    ''' </summary>
    Public DismissTimeoutSeconds As Integer = -1

    ''' <summary>
    ''' The text to display in the Title of the toast 
    ''' </summary>
    Public TitleText As String = "Title"

    ''' <summary>
    ''' The icon to display on the toast.  Defaults to a paper plane
    ''' </summary>
    Public AlertIcon As IconChar = IconChar.PaperPlane

    ''' <summary>
    ''' The Color of the AlertIcon.  Defaults to Orange
    ''' </summary>
    Public AlertIconColor As Color = Color.FromArgb(255, 128, 0)

    ''' <summary>
    ''' The text to display in the body of the toast.
    ''' </summary>
    Public BodyText As String = "Message"

    ''' <summary>
    ''' Is the run button visible?
    ''' </summary>
    Public ShowRunButton As Boolean = False

    ''' <summary>
    ''' Timestamp to display in the toast
    ''' </summary>
    Public TimeStamp As String = DateTime.Now.ToString("HH:mm")
    Private isAttemptingToClose As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub Toast_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Lets the form's KeyDown see keystrokes before the focused child control does.
        Me.KeyPreview = True

        ' Assign the form fields
        lblTitle.Text = TitleText
        lblMessage.Text = BodyText

        btnRun.Visible = ShowRunButton

        lblTime.Text = TimeStamp

        MessageIcon.IconChar = AlertIcon
        MessageIcon.IconColor = AlertIconColor

        ' Set the form to be always on top
        Me.TopMost = True

        ' Zero or less starts no worker, so the toast stays until the user closes it.
        If DismissTimeoutSeconds > 0 Then
            CountToDismissWorker.RunWorkerAsync()
        End If

        ' poisition in the bottom right of the screen
        Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 8, Screen.PrimaryScreen.WorkingArea.Height - Me.Height - 8)
    End Sub

    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        ' The main program is expected beside this helper, in the application base directory.
        Process.Start(AppContext.BaseDirectory & "JustABitFaster.exe")
    End Sub

    Private Sub btnFormClose_Click(sender As Object, e As EventArgs) Handles btnFormClose.Click
        Me.Close()
    End Sub

    Private Sub Toast_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If isAttemptingToClose Then
            isAttemptingToClose = False
            e.Cancel = True
            Return
        End If
    End Sub

    ''' <summary>
    ''' Prevents the alt+f4 hotkey from closing the form
    ''' </summary>
    Private Sub Toast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        e.Handled = e.Handled OrElse (e.Alt AndAlso e.KeyCode = Keys.F4)
    End Sub


    Private Sub Toast_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' The form has no border of its own, so a one-pixel orange outline is drawn instead.
        ControlPaint.DrawBorder(e.Graphics,
            Me.ClientRectangle,
            Color.Orange,
            ButtonBorderStyle.Solid
    )
    End Sub

    Private Sub CountToDismissWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles CountToDismissWorker.DoWork
        ' Sleeps on the worker thread so the UI stays responsive; 30 seconds waits 30000 ms.
        Threading.Thread.Sleep(DismissTimeoutSeconds * 1000)
        ' ReportProgress needs WorkerReportsProgress, which the designer sets, or it throws.
        CountToDismissWorker.ReportProgress(100)
    End Sub

    ''' <summary>
    ''' Raised on the UI thread that started the worker, so closing the form here is allowed.
    ''' </summary>
    Private Sub CountToDismissWorker_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles CountToDismissWorker.ProgressChanged
        If e.ProgressPercentage = 100 Then
            Me.Close()
        End If
    End Sub
End Class
End Namespace
