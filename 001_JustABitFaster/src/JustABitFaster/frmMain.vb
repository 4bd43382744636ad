Namespace JustABitFaster
''' <summary>
''' The main window: a column of page buttons on the left and a panel that shows one page form at a
''' time, borderless and filling the panel. The dashboard opens at start.
''' </summary>
Public Class frmMain
    Private page As Form
    Private pageType As Type = GetType(frmDashboard)

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowPage(pageType)
    End Sub

    ''' <summary>Each page button carries its page's form type in Tag.</summary>
    Private Sub PageButton_Click(sender As Object, e As EventArgs) Handles btnDashboard.Click, btnCleaner.Click, btnAutostart.Click, btnHosts.Click, btnInterface.Click, btnSSD.Click, btnSettings.Click
        ShowPage(CType(sender, Control).Tag)
    End Sub

    ''' <summary>
    ''' Closes the open page and opens a new one of the given type. Closing the settings page may
    ''' itself call RefreshMainForm, which opens the new page already; then nothing more is done.
    ''' </summary>
    Private Sub ShowPage(t As Type)
        pageType = t
        Dim l_old As Form = page
        page = Nothing
        If l_old IsNot Nothing Then l_old.Close()
        If page IsNot Nothing Then Return
        ' A page constructor's own error goes on as itself, not wrapped by the reflection call.
        Try
            page = CType(Activator.CreateInstance(t), Form)
        Catch ex As Reflection.TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
        page.TopLevel = False
        page.FormBorderStyle = FormBorderStyle.None
        page.Dock = DockStyle.Fill
        pnlPage.Controls.Add(page)
        page.Show()
    End Sub

    ''' <summary>The SSD page's switches: a tweak was changed.</summary>
    Public Sub switch_Click(sender As Object, e As EventArgs)
        Common.ChangeTracker.Shared.GetInstance().MarkChanged(sender, e)
    End Sub

    Public Sub EnableAllButtons()
        SetPageButtons(True)
    End Sub

    ''' <summary>The settings button stays enabled, so the settings can still be reached.</summary>
    Public Sub DisableAllButtons()
        SetPageButtons(False)
    End Sub

    Private Sub SetPageButtons(enabled As Boolean)
        For Each l_button As Control In pnlMenu.Controls
            If TypeOf l_button Is Button AndAlso l_button IsNot btnSettings Then l_button.Enabled = enabled
        Next
    End Sub

    ''' <summary>Reopens the current page, so it shows the changed settings.</summary>
    Public Sub RefreshMainForm()
        ShowPage(pageType)
    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        JustABitFaster.Settings.SaveSettings()
    End Sub
End Class
End Namespace
