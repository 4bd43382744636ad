Namespace JustABitFaster
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnDashboard = New FontAwesome.Sharp.IconButton()
        Me.btnCleaner = New FontAwesome.Sharp.IconButton()
        Me.btnAutostart = New FontAwesome.Sharp.IconButton()
        Me.btnHosts = New FontAwesome.Sharp.IconButton()
        Me.btnInterface = New FontAwesome.Sharp.IconButton()
        Me.btnSSD = New FontAwesome.Sharp.IconButton()
        Me.btnSettings = New FontAwesome.Sharp.IconButton()
        Me.pnlPage = New System.Windows.Forms.Panel()
        Me.pnlMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMenu
        '
        Me.pnlMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(22, Byte), Integer))
        Me.pnlMenu.Controls.Add(Me.lblTitle)
        Me.pnlMenu.Controls.Add(Me.btnDashboard)
        Me.pnlMenu.Controls.Add(Me.btnCleaner)
        Me.pnlMenu.Controls.Add(Me.btnAutostart)
        Me.pnlMenu.Controls.Add(Me.btnHosts)
        Me.pnlMenu.Controls.Add(Me.btnInterface)
        Me.pnlMenu.Controls.Add(Me.btnSSD)
        Me.pnlMenu.Controls.Add(Me.btnSettings)
        resources.ApplyResources(Me.pnlMenu, "pnlMenu")
        Me.pnlMenu.Name = "pnlMenu"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Name = "lblTitle"
        '
        'btnDashboard
        '
        resources.ApplyResources(Me.btnDashboard, "btnDashboard")
        Me.btnDashboard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDashboard.FlatAppearance.BorderSize = 0
        Me.btnDashboard.ForeColor = System.Drawing.Color.White
        Me.btnDashboard.Name = "btnDashboard"
        Me.btnDashboard.Tag = GetType(frmDashboard)
        '
        'btnCleaner
        '
        resources.ApplyResources(Me.btnCleaner, "btnCleaner")
        Me.btnCleaner.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCleaner.FlatAppearance.BorderSize = 0
        Me.btnCleaner.ForeColor = System.Drawing.Color.White
        Me.btnCleaner.Name = "btnCleaner"
        Me.btnCleaner.Tag = GetType(frmCleaner)
        '
        'btnAutostart
        '
        resources.ApplyResources(Me.btnAutostart, "btnAutostart")
        Me.btnAutostart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAutostart.FlatAppearance.BorderSize = 0
        Me.btnAutostart.ForeColor = System.Drawing.Color.White
        Me.btnAutostart.Name = "btnAutostart"
        Me.btnAutostart.Tag = GetType(frmAutostart)
        '
        'btnHosts
        '
        resources.ApplyResources(Me.btnHosts, "btnHosts")
        Me.btnHosts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHosts.FlatAppearance.BorderSize = 0
        Me.btnHosts.ForeColor = System.Drawing.Color.White
        Me.btnHosts.Name = "btnHosts"
        Me.btnHosts.Tag = GetType(frmHosts)
        '
        'btnInterface
        '
        resources.ApplyResources(Me.btnInterface, "btnInterface")
        Me.btnInterface.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInterface.FlatAppearance.BorderSize = 0
        Me.btnInterface.ForeColor = System.Drawing.Color.White
        Me.btnInterface.Name = "btnInterface"
        Me.btnInterface.Tag = GetType(frmInterface)
        '
        'btnSSD
        '
        resources.ApplyResources(Me.btnSSD, "btnSSD")
        Me.btnSSD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSSD.FlatAppearance.BorderSize = 0
        Me.btnSSD.ForeColor = System.Drawing.Color.White
        Me.btnSSD.Name = "btnSSD"
        Me.btnSSD.Tag = GetType(frmSSD)
        '
        'btnSettings
        '
        resources.ApplyResources(Me.btnSettings, "btnSettings")
        Me.btnSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettings.FlatAppearance.BorderSize = 0
        Me.btnSettings.ForeColor = System.Drawing.Color.White
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Tag = GetType(frmSettings)
        '
        'pnlPage
        '
        resources.ApplyResources(Me.pnlPage, "pnlPage")
        Me.pnlPage.Name = "pnlPage"
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlPage)
        Me.Controls.Add(Me.pnlMenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.pnlMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlMenu As Panel
    Friend WithEvents lblTitle As Label
    Friend WithEvents btnDashboard As FontAwesome.Sharp.IconButton
    Friend WithEvents btnCleaner As FontAwesome.Sharp.IconButton
    Friend WithEvents btnAutostart As FontAwesome.Sharp.IconButton
    Friend WithEvents btnHosts As FontAwesome.Sharp.IconButton
    Friend WithEvents btnInterface As FontAwesome.Sharp.IconButton
    Friend WithEvents btnSSD As FontAwesome.Sharp.IconButton
    Friend WithEvents btnSettings As FontAwesome.Sharp.IconButton
    Friend WithEvents pnlPage As Panel
End Class
End Namespace
