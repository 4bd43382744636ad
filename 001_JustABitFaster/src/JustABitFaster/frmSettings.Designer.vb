Namespace JustABitFaster
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnLicenseAction = New FontAwesome.Sharp.IconButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLicenseKey = New JustABitFaster.StyledTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.linkDiskTempPreferences = New System.Windows.Forms.LinkLabel()
        Me.linkDiskHealthPreferences = New System.Windows.Forms.LinkLabel()
        Me.linkCleanerPreferences = New System.Windows.Forms.LinkLabel()
        Me.btnDriveTemperature = New JustABitFaster.ToggleSwitch()
        Me.btnDriveHealth = New JustABitFaster.ToggleSwitch()
        Me.btnCleaner = New JustABitFaster.ToggleSwitch()
        Me.btnHosts = New JustABitFaster.ToggleSwitch()
        Me.btnOptimization = New JustABitFaster.ToggleSwitch()
        Me.btnPrivacy = New JustABitFaster.ToggleSwitch()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btnLicenseAction)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtLicenseKey)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btnLicenseAction
        '
        Me.btnLicenseAction.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.btnLicenseAction.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnLicenseAction, "btnLicenseAction")
        Me.btnLicenseAction.ForeColor = System.Drawing.Color.White
        Me.btnLicenseAction.IconChar = FontAwesome.Sharp.IconChar.None
        Me.btnLicenseAction.IconColor = System.Drawing.Color.White
        Me.btnLicenseAction.IconFont = FontAwesome.Sharp.IconFont.Regular
        Me.btnLicenseAction.IconSize = 20
        Me.btnLicenseAction.Name = "btnLicenseAction"
        Me.btnLicenseAction.UseVisualStyleBackColor = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtLicenseKey
        '
        Me.txtLicenseKey.AccentColor = System.Drawing.SystemColors.Window
        Me.txtLicenseKey.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtLicenseKey.BorderFocusColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.txtLicenseKey.BorderSize = 2
        resources.ApplyResources(Me.txtLicenseKey, "txtLicenseKey")
        Me.txtLicenseKey.DefaultColor = System.Drawing.Color.DimGray
        Me.txtLicenseKey.Name = "txtLicenseKey"
        Me.txtLicenseKey.PasswordChar = False
        Me.txtLicenseKey.ReadOnly = False
        Me.txtLicenseKey.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtLicenseKey.Texts = ""
        Me.txtLicenseKey.UnderlinedStyle = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'linkDiskTempPreferences
        '
        resources.ApplyResources(Me.linkDiskTempPreferences, "linkDiskTempPreferences")
        Me.linkDiskTempPreferences.LinkColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.linkDiskTempPreferences.Name = "linkDiskTempPreferences"
        Me.linkDiskTempPreferences.TabStop = True
        '
        'linkDiskHealthPreferences
        '
        resources.ApplyResources(Me.linkDiskHealthPreferences, "linkDiskHealthPreferences")
        Me.linkDiskHealthPreferences.LinkColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.linkDiskHealthPreferences.Name = "linkDiskHealthPreferences"
        Me.linkDiskHealthPreferences.TabStop = True
        '
        'linkCleanerPreferences
        '
        resources.ApplyResources(Me.linkCleanerPreferences, "linkCleanerPreferences")
        Me.linkCleanerPreferences.LinkColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.linkCleanerPreferences.Name = "linkCleanerPreferences"
        Me.linkCleanerPreferences.TabStop = True
        '
        'btnDriveTemperature
        '
        resources.ApplyResources(Me.btnDriveTemperature, "btnDriveTemperature")
        Me.btnDriveTemperature.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDriveTemperature.Name = "btnDriveTemperature"
        Me.btnDriveTemperature.OffBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnDriveTemperature.OffToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnDriveTemperature.OnBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnDriveTemperature.OnToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnDriveTemperature.UseVisualStyleBackColor = True
        '
        'btnDriveHealth
        '
        resources.ApplyResources(Me.btnDriveHealth, "btnDriveHealth")
        Me.btnDriveHealth.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDriveHealth.Name = "btnDriveHealth"
        Me.btnDriveHealth.OffBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnDriveHealth.OffToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnDriveHealth.OnBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnDriveHealth.OnToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnDriveHealth.UseVisualStyleBackColor = True
        '
        'btnCleaner
        '
        resources.ApplyResources(Me.btnCleaner, "btnCleaner")
        Me.btnCleaner.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCleaner.Name = "btnCleaner"
        Me.btnCleaner.OffBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnCleaner.OffToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnCleaner.OnBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnCleaner.OnToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnCleaner.UseVisualStyleBackColor = True
        '
        'btnHosts
        '
        resources.ApplyResources(Me.btnHosts, "btnHosts")
        Me.btnHosts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHosts.Name = "btnHosts"
        Me.btnHosts.OffBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnHosts.OffToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnHosts.OnBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnHosts.OnToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnHosts.UseVisualStyleBackColor = True
        '
        'btnOptimization
        '
        resources.ApplyResources(Me.btnOptimization, "btnOptimization")
        Me.btnOptimization.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOptimization.Name = "btnOptimization"
        Me.btnOptimization.OffBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnOptimization.OffToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnOptimization.OnBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnOptimization.OnToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnOptimization.UseVisualStyleBackColor = True
        '
        'btnPrivacy
        '
        resources.ApplyResources(Me.btnPrivacy, "btnPrivacy")
        Me.btnPrivacy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrivacy.Name = "btnPrivacy"
        Me.btnPrivacy.OffBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnPrivacy.OffToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnPrivacy.OnBackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnPrivacy.OnToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnPrivacy.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.linkCleanerPreferences)
        Me.Controls.Add(Me.linkDiskHealthPreferences)
        Me.Controls.Add(Me.linkDiskTempPreferences)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.btnDriveTemperature)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.btnDriveHealth)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnCleaner)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnHosts)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnOptimization)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnPrivacy)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtLicenseKey As StyledTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnLicenseAction As FontAwesome.Sharp.IconButton
    Friend WithEvents btnPrivacy As ToggleSwitch
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents btnOptimization As ToggleSwitch
    Friend WithEvents Label6 As Label
    Friend WithEvents btnHosts As ToggleSwitch
    Friend WithEvents Label7 As Label
    Friend WithEvents btnCleaner As ToggleSwitch
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents btnDriveHealth As ToggleSwitch
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents btnDriveTemperature As ToggleSwitch
    Friend WithEvents linkDiskTempPreferences As LinkLabel
    Friend WithEvents linkDiskHealthPreferences As LinkLabel
    Friend WithEvents linkCleanerPreferences As LinkLabel
End Class
End Namespace
