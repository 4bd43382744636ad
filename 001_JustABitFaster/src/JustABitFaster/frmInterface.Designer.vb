Namespace JustABitFaster
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmInterface
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInterface))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnTaskbarAnimation = New Common.ToggleSwitch()
        Me.btnWindowAnimation = New Common.ToggleSwitch()
        Me.btnTaskbarPreview = New Common.ToggleSwitch()
        Me.btnVisualEffects = New Common.ToggleSwitch()
        Me.btnThumbnailCache = New Common.ToggleSwitch()
        Me.btnTransparency = New Common.ToggleSwitch()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnSetRecommended = New FontAwesome.Sharp.IconButton()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Name = "Label5"
        '
        'btnTaskbarAnimation
        '
        resources.ApplyResources(Me.btnTaskbarAnimation, "btnTaskbarAnimation")
        Me.btnTaskbarAnimation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTaskbarAnimation.Name = "btnTaskbarAnimation"
        Me.btnTaskbarAnimation.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnTaskbarAnimation.OffToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnTaskbarAnimation.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnTaskbarAnimation.OnToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnTaskbarAnimation.UseVisualStyleBackColor = True
        '
        'btnWindowAnimation
        '
        resources.ApplyResources(Me.btnWindowAnimation, "btnWindowAnimation")
        Me.btnWindowAnimation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnWindowAnimation.Name = "btnWindowAnimation"
        Me.btnWindowAnimation.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnWindowAnimation.OffToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnWindowAnimation.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnWindowAnimation.OnToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnWindowAnimation.UseVisualStyleBackColor = True
        '
        'btnTaskbarPreview
        '
        resources.ApplyResources(Me.btnTaskbarPreview, "btnTaskbarPreview")
        Me.btnTaskbarPreview.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTaskbarPreview.Name = "btnTaskbarPreview"
        Me.btnTaskbarPreview.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnTaskbarPreview.OffToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnTaskbarPreview.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnTaskbarPreview.OnToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnTaskbarPreview.UseVisualStyleBackColor = True
        '
        'btnVisualEffects
        '
        resources.ApplyResources(Me.btnVisualEffects, "btnVisualEffects")
        Me.btnVisualEffects.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVisualEffects.Name = "btnVisualEffects"
        Me.btnVisualEffects.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnVisualEffects.OffToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnVisualEffects.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnVisualEffects.OnToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnVisualEffects.UseVisualStyleBackColor = True
        '
        'btnThumbnailCache
        '
        resources.ApplyResources(Me.btnThumbnailCache, "btnThumbnailCache")
        Me.btnThumbnailCache.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnThumbnailCache.Name = "btnThumbnailCache"
        Me.btnThumbnailCache.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnThumbnailCache.OffToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnThumbnailCache.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnThumbnailCache.OnToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnThumbnailCache.UseVisualStyleBackColor = True
        '
        'btnTransparency
        '
        resources.ApplyResources(Me.btnTransparency, "btnTransparency")
        Me.btnTransparency.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTransparency.Name = "btnTransparency"
        Me.btnTransparency.OffColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnTransparency.OffToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnTransparency.OnColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(69, Byte), Integer))
        Me.btnTransparency.OnToggleColor = System.Drawing.Color.WhiteSmoke
        Me.btnTransparency.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Name = "Label6"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.btnSetRecommended)
        Me.Panel1.Name = "Panel1"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label24.Name = "Label24"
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
        'frmInterface
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnTransparency)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnTaskbarAnimation)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnWindowAnimation)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnTaskbarPreview)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnVisualEffects)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnThumbnailCache)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmInterface"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnThumbnailCache As Common.ToggleSwitch
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents btnVisualEffects As Common.ToggleSwitch
    Friend WithEvents Label3 As Label
    Friend WithEvents btnTaskbarPreview As Common.ToggleSwitch
    Friend WithEvents Label4 As Label
    Friend WithEvents btnWindowAnimation As Common.ToggleSwitch
    Friend WithEvents Label5 As Label
    Friend WithEvents btnTaskbarAnimation As Common.ToggleSwitch
    Friend WithEvents btnTransparency As Common.ToggleSwitch
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label24 As Label
    Friend WithEvents btnSetRecommended As FontAwesome.Sharp.IconButton
End Class
End Namespace
