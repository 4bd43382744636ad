Namespace JustABitFaster
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSSD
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSSD))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnSetRecommended = New FontAwesome.Sharp.IconButton()
        Me.btnPagingExecutive = New JustABitFaster.Switch()
        Me.btnSystemRestore = New JustABitFaster.Switch()
        Me.btnFsShortNames = New JustABitFaster.Switch()
        Me.btnPrefetch = New JustABitFaster.Switch()
        Me.btnHibernate = New JustABitFaster.Switch()
        Me.btnFsLastAccess = New JustABitFaster.Switch()
        Me.btnFastboot = New JustABitFaster.Switch()
        Me.btnFsTrim = New JustABitFaster.Switch()
        Me.btnBootDefrag = New JustABitFaster.Switch()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Name = "Label9"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.btnSetRecommended)
        Me.Panel1.Name = "Panel1"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label10.Name = "Label10"
        '
        'btnSetRecommended
        '
        resources.ApplyResources(Me.btnSetRecommended, "btnSetRecommended")
        Me.btnSetRecommended.BackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.btnSetRecommended.FlatAppearance.BorderSize = 0
        Me.btnSetRecommended.ForeColor = System.Drawing.Color.White
        Me.btnSetRecommended.IconChar = FontAwesome.Sharp.IconChar.None
        Me.btnSetRecommended.IconColor = System.Drawing.Color.White
        Me.btnSetRecommended.IconFont = FontAwesome.Sharp.IconFont.Regular
        Me.btnSetRecommended.IconSize = 20
        Me.btnSetRecommended.Name = "btnSetRecommended"
        Me.btnSetRecommended.UseVisualStyleBackColor = False
        '
        'btnPagingExecutive
        '
        resources.ApplyResources(Me.btnPagingExecutive, "btnPagingExecutive")
        Me.btnPagingExecutive.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPagingExecutive.Name = "btnPagingExecutive"
        Me.btnPagingExecutive.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnPagingExecutive.OffText = System.Drawing.Color.WhiteSmoke
        Me.btnPagingExecutive.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnPagingExecutive.OnText = System.Drawing.Color.WhiteSmoke
        Me.btnPagingExecutive.UseVisualStyleBackColor = True
        '
        'btnSystemRestore
        '
        resources.ApplyResources(Me.btnSystemRestore, "btnSystemRestore")
        Me.btnSystemRestore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSystemRestore.Name = "btnSystemRestore"
        Me.btnSystemRestore.OffColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSystemRestore.OffText = System.Drawing.Color.WhiteSmoke
        Me.btnSystemRestore.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnSystemRestore.OnText = System.Drawing.Color.WhiteSmoke
        Me.btnSystemRestore.UseVisualStyleBackColor = True
        '
        'btnFsShortNames
        '
        resources.ApplyResources(Me.btnFsShortNames, "btnFsShortNames")
        Me.btnFsShortNames.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFsShortNames.Name = "btnFsShortNames"
        Me.btnFsShortNames.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnFsShortNames.OffText = System.Drawing.Color.WhiteSmoke
        Me.btnFsShortNames.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnFsShortNames.OnText = System.Drawing.Color.WhiteSmoke
        Me.btnFsShortNames.UseVisualStyleBackColor = True
        '
        'btnPrefetch
        '
        resources.ApplyResources(Me.btnPrefetch, "btnPrefetch")
        Me.btnPrefetch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrefetch.Name = "btnPrefetch"
        Me.btnPrefetch.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnPrefetch.OffText = System.Drawing.Color.WhiteSmoke
        Me.btnPrefetch.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnPrefetch.OnText = System.Drawing.Color.WhiteSmoke
        Me.btnPrefetch.UseVisualStyleBackColor = True
        '
        'btnHibernate
        '
        resources.ApplyResources(Me.btnHibernate, "btnHibernate")
        Me.btnHibernate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHibernate.Name = "btnHibernate"
        Me.btnHibernate.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnHibernate.OffText = System.Drawing.Color.WhiteSmoke
        Me.btnHibernate.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnHibernate.OnText = System.Drawing.Color.WhiteSmoke
        Me.btnHibernate.UseVisualStyleBackColor = True
        '
        'btnFsLastAccess
        '
        resources.ApplyResources(Me.btnFsLastAccess, "btnFsLastAccess")
        Me.btnFsLastAccess.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFsLastAccess.Name = "btnFsLastAccess"
        Me.btnFsLastAccess.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnFsLastAccess.OffText = System.Drawing.Color.WhiteSmoke
        Me.btnFsLastAccess.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnFsLastAccess.OnText = System.Drawing.Color.WhiteSmoke
        Me.btnFsLastAccess.UseVisualStyleBackColor = True
        '
        'btnFastboot
        '
        resources.ApplyResources(Me.btnFastboot, "btnFastboot")
        Me.btnFastboot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFastboot.Name = "btnFastboot"
        Me.btnFastboot.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnFastboot.OffText = System.Drawing.Color.WhiteSmoke
        Me.btnFastboot.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnFastboot.OnText = System.Drawing.Color.WhiteSmoke
        Me.btnFastboot.UseVisualStyleBackColor = True
        '
        'btnFsTrim
        '
        resources.ApplyResources(Me.btnFsTrim, "btnFsTrim")
        Me.btnFsTrim.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFsTrim.Name = "btnFsTrim"
        Me.btnFsTrim.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnFsTrim.OffText = System.Drawing.Color.WhiteSmoke
        Me.btnFsTrim.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnFsTrim.OnText = System.Drawing.Color.WhiteSmoke
        Me.btnFsTrim.UseVisualStyleBackColor = True
        '
        'btnBootDefrag
        '
        resources.ApplyResources(Me.btnBootDefrag, "btnBootDefrag")
        Me.btnBootDefrag.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBootDefrag.Name = "btnBootDefrag"
        Me.btnBootDefrag.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnBootDefrag.OffText = System.Drawing.Color.WhiteSmoke
        Me.btnBootDefrag.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnBootDefrag.OnText = System.Drawing.Color.WhiteSmoke
        Me.btnBootDefrag.UseVisualStyleBackColor = True
        '
        'frmSSD
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnPagingExecutive)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnSystemRestore)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnFsShortNames)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnPrefetch)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnHibernate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnFsLastAccess)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnFastboot)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnFsTrim)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnBootDefrag)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSSD"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label5 As Label
    Friend WithEvents btnHibernate As Switch
    Friend WithEvents Label4 As Label
    Friend WithEvents btnFsLastAccess As Switch
    Friend WithEvents Label3 As Label
    Friend WithEvents btnFastboot As Switch
    Friend WithEvents Label2 As Label
    Friend WithEvents btnFsTrim As Switch
    Friend WithEvents Label1 As Label
    Friend WithEvents btnBootDefrag As Switch
    Friend WithEvents Label6 As Label
    Friend WithEvents btnPrefetch As Switch
    Friend WithEvents Label7 As Label
    Friend WithEvents btnFsShortNames As Switch
    Friend WithEvents Label8 As Label
    Friend WithEvents btnSystemRestore As Switch
    Friend WithEvents btnPagingExecutive As Switch
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnSetRecommended As FontAwesome.Sharp.IconButton
    Friend WithEvents Label10 As Label
End Class
End Namespace
