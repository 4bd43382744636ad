Namespace JustABitFaster
''' <summary>
''' A check box drawn as a rounded switch: the back colour shows on/off and the knob sits left (off)
''' or right (on). Click toggles it and CheckedChanged is raised as by any check box. The forms set
''' the same four colours under several names; those names are kept below.
''' </summary>
Public Class ToggleSwitch
    Inherits CheckBox

    Public Property OnBackColor As Color = Color.SeaGreen
    Public Property OffBackColor As Color = Color.Gray
    Public Property OnToggleColor As Color = Color.WhiteSmoke
    Public Property OffToggleColor As Color = Color.WhiteSmoke

    Public Sub New()
        Size = New Size(45, 22)
    End Sub

    Protected Overrides Sub OnCheckedChanged(e As EventArgs)
        Invalidate()
        MyBase.OnCheckedChanged(e)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim h As Integer = Height - 1
        Dim w As Integer = Width - 1
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.Clear(If(Parent Is Nothing, BackColor, Parent.BackColor))
        Using path As New Drawing2D.GraphicsPath, back As New SolidBrush(If(Checked, OnBackColor, OffBackColor)), knob As New SolidBrush(If(Checked, OnToggleColor, OffToggleColor))
            path.AddArc(0, 0, h, h, 90, 180)
            path.AddArc(w - h, 0, h, h, 270, 180)
            path.CloseFigure()
            g.FillPath(back, path)
            g.FillEllipse(knob, If(Checked, w - h + 2, 2), 2, h - 4, h - 4)
        End Using
    End Sub

    ' OnColor / ToggleOnColor: the back colour when on.
    Public Property OnColor As Color
        Get
            Return OnBackColor
        End Get
        Set(value As Color)
            OnBackColor = value
        End Set
    End Property

    Public Property ToggleOnColor As Color
        Get
            Return OnBackColor
        End Get
        Set(value As Color)
            OnBackColor = value
        End Set
    End Property

    ' OffColor / ToggleColor: the back colour when off.
    Public Property OffColor As Color
        Get
            Return OffBackColor
        End Get
        Set(value As Color)
            OffBackColor = value
        End Set
    End Property

    Public Property ToggleColor As Color
        Get
            Return OffBackColor
        End Get
        Set(value As Color)
            OffBackColor = value
        End Set
    End Property

    ' OnText / ToggleOnForeColor: the knob when on.
    Public Property OnText As Color
        Get
            Return OnToggleColor
        End Get
        Set(value As Color)
            OnToggleColor = value
        End Set
    End Property

    Public Property ToggleOnForeColor As Color
        Get
            Return OnToggleColor
        End Get
        Set(value As Color)
            OnToggleColor = value
        End Set
    End Property

    ' OffText / ToggleOffBackColor: the knob when off.
    Public Property OffText As Color
        Get
            Return OffToggleColor
        End Get
        Set(value As Color)
            OffToggleColor = value
        End Set
    End Property

    Public Property ToggleOffBackColor As Color
        Get
            Return OffToggleColor
        End Get
        Set(value As Color)
            OffToggleColor = value
        End Set
    End Property
End Class

' The same switch under the names frmSSD and frmCleanerPreferences use.
Public Class Switch
    Inherits ToggleSwitch
End Class

Public Class CustomToggle
    Inherits ToggleSwitch
End Class
End Namespace

' The same switch under the name frmInterface uses.
Namespace Common
Public Class ToggleSwitch
    Inherits JustABitFaster.ToggleSwitch
End Class
End Namespace
