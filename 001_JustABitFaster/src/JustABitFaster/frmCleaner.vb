' Scans in the background for data that can be removed, lists the sources in a grid with
' checkboxes, and shows the total size of the checked ones. Two BackgroundWorkers share the
' SpamLists in BLs: Collector runs Collect then Update, and its completion binds the grid and
' enables the buttons. Trasher runs Clean, and its completion starts a new SpamLists and restarts
' Collector. Each worker first copies the UI thread's UI culture.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Threading

Namespace JustABitFaster
Public Class frmCleaner

    ' Variables
    Public BLs As New SpamLists


    Sub New()
        InitializeComponent()
    End Sub

#Region "Initialization"

    Private Sub frmCleaner_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lblSize.Visible = False
        lblUnit.Visible = False
        lblDescription.Visible = False
        imgSpinner.Visible = True
    End Sub

    Private Sub frmCleaner_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Make sure the window is fully visible before launching the backgroundworker.
        Collector.RunWorkerAsync()
    End Sub

#End Region

#Region "Data Collection"

    Private Sub Collector_Collect_List(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Collector.DoWork
        ' A worker thread has its own culture, so it copies the UI thread's culture for
        ' culture-dependent work in Collect and Update.
        Thread.CurrentThread.CurrentUICulture = GetUICulture()
        BLs.Collect()
        BLs.Update()
    End Sub

    Private Sub Collector_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Collector.RunWorkerCompleted

        ' Update datagrid
        SpamLists.Refresh_datagrid(BLs.sources)

        ' Format label
        lblSize.Visible = True
        lblUnit.Visible = True
        lblDescription.Visible = True
        imgSpinner.Visible = False

        ' Update control
        dgvSources.AutoGenerateColumns = False
        ' With AutoGenerateColumns off, only the designer's columns show: GetTotalSize reads
        ' column 0 as the checkbox and column 4 as the size.
        dgvSources.DataSource = BLs.datatable
        GetTotalSize()
        btnSwipe.Enabled = True
        btnPreferences.Enabled = True

    End Sub

#End Region

#Region "datagridview"

    Private Sub dgvSources_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSources.CellContentClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = 0 Then
            ' Flips the checkbox value directly, so the total updates at once. An empty cell
            ' converts to False and becomes True.
            dgvSources.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = IIf(CBool(dgvSources.Rows(e.RowIndex).Cells(e.ColumnIndex).Value), False, True)
            GetTotalSize()
        End If
    End Sub

    Private Sub GetTotalSize()
        Dim totalsize As Long = 0
        For Each selectedrow As DataGridViewRow In dgvSources.Rows
            If selectedrow.Cells(0).Value = True Then totalsize += selectedrow.Cells(4).Value
        Next

        ' Get size and rudimentary shorten it:
        Dim newsize As String = SpamLists.GetSize(totalsize)
        ' The last two characters of the GetSize string are taken as the unit. For "12.50 MB", the
        ' number part "12.50 " is trimmed and parsed to 12.5, so the label shows 12.5 and the unit
        ' label shows MB.
        lblSize.Text = CStr(CDbl(newsize.Remove(newsize.Length - 2).Trim))
        lblUnit.Text = newsize.Remove(0, newsize.Length - 2)
    End Sub

    Private Function GetUICulture() As CultureInfo
        Dim culture As CultureInfo
        ' Off the UI thread, Invoke runs this same method on the UI thread and waits for its
        ' culture.
        If Me.InvokeRequired Then
            culture = CType(Me.Invoke(New GetUICultureCallback(AddressOf GetUICulture)), CultureInfo)
        Else
            culture = Thread.CurrentThread.CurrentUICulture
        End If
        Return culture
    End Function

    Private Delegate Function GetUICultureCallback() As CultureInfo

#End Region

#Region "Swipe"

    Private Sub frmCleaner_Swipe(sender As Object, e As EventArgs) Handles btnSwipe.Click

        ' Confirmation:
        If MessageBox.Show(My.Resources.Swipe, My.Resources.Attention2, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Both stay disabled through the clean and rescan, because calling RunWorkerAsync on a
            ' busy worker throws.
            btnSwipe.Enabled = False
            btnPreferences.Enabled = False
            Trasher.RunWorkerAsync()
        End If
    End Sub

    Private Sub Trasher_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Trasher.DoWork
        Thread.CurrentThread.CurrentUICulture = GetUICulture()
        BLs.Clean()
    End Sub

    Private Sub Trasher_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles Trasher.RunWorkerCompleted
        lblSize.Visible = False
        lblUnit.Visible = False
        lblDescription.Visible = False
        imgSpinner.Visible = True
        ' A new SpamLists means the rescan does not build on results from before the clean.
        ' Collector's completion enables the buttons again.
        BLs = New SpamLists
        Collector.RunWorkerAsync()
    End Sub



#End Region

#Region "Preferences"

    Private Sub btnPreferences_Click(sender As Object, e As EventArgs) Handles btnPreferences.Click
        Using frmPreferences As New frmCleanerPreferences
            frmPreferences.ShowDialog(Me)
        End Using
        ' As for a clean, both stay disabled through the rescan.
        btnSwipe.Enabled = False
        btnPreferences.Enabled = False
        ' Unbinding stops the grid from showing or editing old rows while Collector runs again on
        ' the same BLs.
        dgvSources.DataSource = Nothing
        lblSize.Visible = False
        lblUnit.Visible = False
        lblDescription.Visible = False
        imgSpinner.Visible = True
        Collector.RunWorkerAsync()
    End Sub

#End Region

End Class
End Namespace
