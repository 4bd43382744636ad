' Stand-in for the Bunifu.Utils controls, which no registry serves. Written from their callers:
' a bordered text box that can mask its text, and a switch that toggles on click.
Namespace Bunifu.Utils

''' <summary>A text box inside a coloured border. Text is the box's text; its KeyPress reaches the
''' form's handlers, and e.Handled = True there keeps the character out.</summary>
Public Class BunifuMetroTextbox
    Inherits UserControl

    Private WithEvents box As New TextBox
    Public Property BorderColorIdle As Color = Color.Gray
    Public Property BorderColorFocused As Color = Color.DimGray
    Public Property isRequired As Boolean
    Public Property 单行 As Boolean = True

    Public Sub New()
        box.BorderStyle = BorderStyle.None
        box.Dock = DockStyle.Fill
        Controls.Add(box)
        BorderThickness = 2
    End Sub

    Public Overrides Property Text As String
        Get
            Return box.Text
        End Get
        Set(value As String)
            box.Text = value
        End Set
    End Property

    Public Property isPassword As Boolean
        Get
            Return box.UseSystemPasswordChar
        End Get
        Set(value As Boolean)
            box.UseSystemPasswordChar = value
        End Set
    End Property

    Public Property TextAlignment As HorizontalAlignment
        Get
            Return box.TextAlign
        End Get
        Set(value As HorizontalAlignment)
            box.TextAlign = value
        End Set
    End Property

    ''' <summary>The border is the padding around the box.</summary>
    Public Property BorderThickness As Integer
        Get
            Return Padding.Left
        End Get
        Set(value As Integer)
            Padding = New Padding(value)
        End Set
    End Property

    Protected Overrides Sub OnBackColorChanged(e As EventArgs)
        box.BackColor = BackColor
        MyBase.OnBackColorChanged(e)
    End Sub

    Protected Overrides Sub OnForeColorChanged(e As EventArgs)
        box.ForeColor = ForeColor
        MyBase.OnForeColorChanged(e)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        e.Graphics.Clear(BackColor)
        Using p As New Pen(If(box.Focused, BorderColorFocused, BorderColorIdle), BorderThickness)
            e.Graphics.DrawRectangle(p, BorderThickness \ 2, BorderThickness \ 2, Width - BorderThickness, Height - BorderThickness)
        End Using
    End Sub

    Private Sub box_FocusChanged(sender As Object, e As EventArgs) Handles box.GotFocus, box.LostFocus
        Invalidate()
    End Sub

    Private Sub box_KeyPress(sender As Object, e As KeyPressEventArgs) Handles box.KeyPress
        OnKeyPress(e)
    End Sub
End Class

''' <summary>A check box that toggles; the switch's colours are kept, not drawn.</summary>
Public Class BunifuiOSSwitch
    Inherits CheckBox

    Public Property OnColor As Color = Color.SeaGreen
    Public Property OffColor As Color = Color.Gray
    Public Property OnFont As Color = Color.WhiteSmoke
    Public Property OffFont As Color = Color.WhiteSmoke
End Class

End Namespace
