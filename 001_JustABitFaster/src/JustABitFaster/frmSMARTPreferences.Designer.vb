Namespace JustABitFaster
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSMARTPreferences
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSMARTPreferences))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnEmailTest = New FontAwesome.Sharp.IconButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtSender = New Bunifu.Utils.BunifuMetroTextbox()
        Me.txtRecipient = New Bunifu.Utils.BunifuMetroTextbox()
        Me.txtPassword = New Bunifu.Utils.BunifuMetroTextbox()
        Me.txtUsername = New Bunifu.Utils.BunifuMetroTextbox()
        Me.txtPort = New Bunifu.Utils.BunifuMetroTextbox()
        Me.txtServer = New Bunifu.Utils.BunifuMetroTextbox()
        Me.txtHDDTemp = New Bunifu.Utils.BunifuMetroTextbox()
        Me.btnSMARTEmailNotify = New Bunifu.Utils.BunifuiOSSwitch()
        Me.txtSSDTemp = New Bunifu.Utils.BunifuMetroTextbox()
        Me.btnTempEmailNotify = New Bunifu.Utils.BunifuiOSSwitch()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel1.Controls.Add(Me.txtHDDTemp)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btnSMARTEmailNotify)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtSSDTemp)
        Me.Panel1.Controls.Add(Me.btnTempEmailNotify)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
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
        'btnEmailTest
        '
        Me.btnEmailTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnEmailTest.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.btnEmailTest, "btnEmailTest")
        Me.btnEmailTest.ForeColor = System.Drawing.Color.White
        Me.btnEmailTest.IconChar = FontAwesome.Sharp.IconChar.None
        Me.btnEmailTest.IconColor = System.Drawing.Color.White
        Me.btnEmailTest.IconFont = FontAwesome.Sharp.IconFont.Regular
        Me.btnEmailTest.IconSize = 20
        Me.btnEmailTest.Name = "btnEmailTest"
        Me.btnEmailTest.UseVisualStyleBackColor = False
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Name = "Label12"
        '
        'txtSender
        '
        Me.txtSender.BackColor = System.Drawing.SystemColors.Window
        Me.txtSender.BorderColorFocused = System.Drawing.Color.Silver
        Me.txtSender.BorderColorIdle = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtSender.BorderThickness = 2
        resources.ApplyResources(Me.txtSender, "txtSender")
        Me.txtSender.ForeColor = System.Drawing.Color.DimGray
        Me.txtSender.Name = "txtSender"
        Me.txtSender.isPassword = False
        Me.txtSender.isRequired = False
        Me.txtSender.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtSender.Text = ""
        Me.txtSender.单行 = True
        '
        'txtRecipient
        '
        Me.txtRecipient.BackColor = System.Drawing.SystemColors.Window
        Me.txtRecipient.BorderColorFocused = System.Drawing.Color.Silver
        Me.txtRecipient.BorderColorIdle = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtRecipient.BorderThickness = 2
        resources.ApplyResources(Me.txtRecipient, "txtRecipient")
        Me.txtRecipient.ForeColor = System.Drawing.Color.DimGray
        Me.txtRecipient.Name = "txtRecipient"
        Me.txtRecipient.isPassword = False
        Me.txtRecipient.isRequired = False
        Me.txtRecipient.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtRecipient.Text = ""
        Me.txtRecipient.单行 = True
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPassword.BorderColorFocused = System.Drawing.Color.Silver
        Me.txtPassword.BorderColorIdle = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPassword.BorderThickness = 2
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.ForeColor = System.Drawing.Color.DimGray
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.isPassword = True
        Me.txtPassword.isRequired = False
        Me.txtPassword.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtPassword.Text = ""
        Me.txtPassword.单行 = True
        '
        'txtUsername
        '
        Me.txtUsername.BackColor = System.Drawing.SystemColors.Window
        Me.txtUsername.BorderColorFocused = System.Drawing.Color.Silver
        Me.txtUsername.BorderColorIdle = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtUsername.BorderThickness = 2
        resources.ApplyResources(Me.txtUsername, "txtUsername")
        Me.txtUsername.ForeColor = System.Drawing.Color.DimGray
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.isPassword = False
        Me.txtUsername.isRequired = False
        Me.txtUsername.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtUsername.Text = ""
        Me.txtUsername.单行 = True
        '
        'txtPort
        '
        Me.txtPort.BackColor = System.Drawing.SystemColors.Window
        Me.txtPort.BorderColorFocused = System.Drawing.Color.Silver
        Me.txtPort.BorderColorIdle = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPort.BorderThickness = 2
        resources.ApplyResources(Me.txtPort, "txtPort")
        Me.txtPort.ForeColor = System.Drawing.Color.DimGray
        Me.txtPort.Name = "txtPort"
        Me.txtPort.isPassword = False
        Me.txtPort.isRequired = False
        Me.txtPort.TextAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPort.Text = ""
        Me.txtPort.单行 = True
        '
        'txtServer
        '
        Me.txtServer.BackColor = System.Drawing.SystemColors.Window
        Me.txtServer.BorderColorFocused = System.Drawing.Color.Silver
        Me.txtServer.BorderColorIdle = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtServer.BorderThickness = 2
        resources.ApplyResources(Me.txtServer, "txtServer")
        Me.txtServer.ForeColor = System.Drawing.Color.DimGray
        Me.txtServer.Name = "txtServer"
        Me.txtServer.isPassword = False
        Me.txtServer.isRequired = False
        Me.txtServer.TextAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtServer.Text = ""
        Me.txtServer.单行 = True
        '
        'txtHDDTemp
        '
        Me.txtHDDTemp.BackColor = System.Drawing.SystemColors.Window
        Me.txtHDDTemp.BorderColorFocused = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtHDDTemp.BorderColorIdle = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtHDDTemp.BorderThickness = 2
        resources.ApplyResources(Me.txtHDDTemp, "txtHDDTemp")
        Me.txtHDDTemp.ForeColor = System.Drawing.Color.DimGray
        Me.txtHDDTemp.Name = "txtHDDTemp"
        Me.txtHDDTemp.isPassword = False
        Me.txtHDDTemp.isRequired = False
        Me.txtHDDTemp.TextAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtHDDTemp.Text = ""
        Me.txtHDDTemp.单行 = False
        '
        'btnSMARTEmailNotify
        '
        resources.ApplyResources(Me.btnSMARTEmailNotify, "btnSMARTEmailNotify")
        Me.btnSMARTEmailNotify.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSMARTEmailNotify.Name = "btnSMARTEmailNotify"
        Me.btnSMARTEmailNotify.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnSMARTEmailNotify.OffFont = System.Drawing.Color.WhiteSmoke
        Me.btnSMARTEmailNotify.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnSMARTEmailNotify.OnFont = System.Drawing.Color.WhiteSmoke
        Me.btnSMARTEmailNotify.UseVisualStyleBackColor = True
        '
        'txtSSDTemp
        '
        Me.txtSSDTemp.BackColor = System.Drawing.SystemColors.Window
        Me.txtSSDTemp.BorderColorFocused = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtSSDTemp.BorderColorIdle = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtSSDTemp.BorderThickness = 2
        resources.ApplyResources(Me.txtSSDTemp, "txtSSDTemp")
        Me.txtSSDTemp.ForeColor = System.Drawing.Color.DimGray
        Me.txtSSDTemp.Name = "txtSSDTemp"
        Me.txtSSDTemp.isPassword = False
        Me.txtSSDTemp.isRequired = False
        Me.txtSSDTemp.TextAlignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSSDTemp.Text = ""
        Me.txtSSDTemp.单行 = False
        '
        'btnTempEmailNotify
        '
        resources.ApplyResources(Me.btnTempEmailNotify, "btnTempEmailNotify")
        Me.btnTempEmailNotify.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTempEmailNotify.Name = "btnTempEmailNotify"
        Me.btnTempEmailNotify.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnTempEmailNotify.OffFont = System.Drawing.Color.WhiteSmoke
        Me.btnTempEmailNotify.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnTempEmailNotify.OnFont = System.Drawing.Color.WhiteSmoke
        Me.btnTempEmailNotify.UseVisualStyleBackColor = True
        '
        'frmSMARTPreferences
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtSender)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnEmailTest)
        Me.Controls.Add(Me.txtRecipient)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtPort)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtServer)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSMARTPreferences"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtHDDTemp As Bunifu.Utils.BunifuMetroTextbox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtSSDTemp As Bunifu.Utils.BunifuMetroTextbox
    Friend WithEvents btnTempEmailNotify As Bunifu.Utils.BunifuiOSSwitch
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnSMARTEmailNotify As Bunifu.Utils.BunifuiOSSwitch
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtServer As Bunifu.Utils.BunifuMetroTextbox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtPort As Bunifu.Utils.BunifuMetroTextbox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtUsername As Bunifu.Utils.BunifuMetroTextbox
    Friend WithEvents txtPassword As Bunifu.Utils.BunifuMetroTextbox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents txtRecipient As Bunifu.Utils.BunifuMetroTextbox
    Friend WithEvents btnEmailTest As FontAwesome.Sharp.IconButton
    Friend WithEvents txtSender As Bunifu.Utils.BunifuMetroTextbox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
End Class
End Namespace
