Namespace JustABitFaster
''' <summary>
''' A text box inside a coloured border (or over a coloured underline). Texts is the box's text.
''' The box's Click, KeyPress and TextChanged are raised as this control's own, so the forms'
''' handlers see them; e.Handled = True in KeyPress keeps the character out. The forms set the
''' same settings under several names; those names are kept below.
''' </summary>
Public Class CustomTextBox
    Inherits UserControl

    Private WithEvents box As New TextBox
    Public Property BorderColor As Color = Color.Gray
    Public Property BorderFocusColor As Color = Color.DimGray
    Public Property UnderlinedStyle As Boolean

    Public Sub New()
        box.BorderStyle = BorderStyle.None
        box.Dock = DockStyle.Fill
        Controls.Add(box)
        BorderSize = 2
    End Sub

    Public Property Texts As String
        Get
            Return box.Text
        End Get
        Set(value As String)
            box.Text = value
        End Set
    End Property

    ''' <summary>The border is the padding around the box.</summary>
    Public Property BorderSize As Integer
        Get
            Return Padding.Left
        End Get
        Set(value As Integer)
            Padding = New Padding(value)
        End Set
    End Property

    Public Property [ReadOnly] As Boolean
        Get
            Return box.ReadOnly
        End Get
        Set(value As Boolean)
            box.ReadOnly = value
        End Set
    End Property

    Public Property Multiline As Boolean
        Get
            Return box.Multiline
        End Get
        Set(value As Boolean)
            box.Multiline = value
        End Set
    End Property

    Public Property UseSystemPasswordChar As Boolean
        Get
            Return box.UseSystemPasswordChar
        End Get
        Set(value As Boolean)
            box.UseSystemPasswordChar = value
        End Set
    End Property

    Public Property TextAlign As HorizontalAlignment
        Get
            Return box.TextAlign
        End Get
        Set(value As HorizontalAlignment)
            box.TextAlign = value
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
        Dim c As Color = If(box.Focused, BorderFocusColor, BorderColor)
        e.Graphics.Clear(BackColor)
        If UnderlinedStyle Then
            Using b As New SolidBrush(c)
                e.Graphics.FillRectangle(b, 0, Height - BorderSize, Width, BorderSize)
            End Using
        Else
            Using p As New Pen(c, BorderSize)
                e.Graphics.DrawRectangle(p, BorderSize \ 2, BorderSize \ 2, Width - BorderSize, Height - BorderSize)
            End Using
        End If
    End Sub

    Private Sub box_FocusChanged(sender As Object, e As EventArgs) Handles box.GotFocus, box.LostFocus
        Invalidate()
    End Sub

    Private Sub box_Click(sender As Object, e As EventArgs) Handles box.Click
        OnClick(e)
    End Sub

    Private Sub box_KeyPress(sender As Object, e As KeyPressEventArgs) Handles box.KeyPress
        OnKeyPress(e)
    End Sub

    Private Sub box_TextChanged(sender As Object, e As EventArgs) Handles box.TextChanged
        OnTextChanged(e)
    End Sub

    ' BorderThickness: the border's width.
    Public Property BorderThickness As Integer
        Get
            Return BorderSize
        End Get
        Set(value As Integer)
            BorderSize = value
        End Set
    End Property

    ' BorderHoverColor: the border when the box has no focus.
    Public Property BorderHoverColor As Color
        Get
            Return BorderColor
        End Get
        Set(value As Color)
            BorderColor = value
        End Set
    End Property

    ' AccentColor / BackColorNotActive: the box's back colour.
    Public Property AccentColor As Color
        Get
            Return BackColor
        End Get
        Set(value As Color)
            BackColor = value
        End Set
    End Property

    Public Property BackColorNotActive As Color
        Get
            Return BackColor
        End Get
        Set(value As Color)
            BackColor = value
        End Set
    End Property

    ' DefaultColor / ForeColorNotActive: the text colour.
    Public Property DefaultColor As Color
        Get
            Return ForeColor
        End Get
        Set(value As Color)
            ForeColor = value
        End Set
    End Property

    Public Property ForeColorNotActive As Color
        Get
            Return ForeColor
        End Get
        Set(value As Color)
            ForeColor = value
        End Set
    End Property

    ' PasswordChar (True masks the text) and TextAlignment.
    Public Property PasswordChar As Boolean
        Get
            Return UseSystemPasswordChar
        End Get
        Set(value As Boolean)
            UseSystemPasswordChar = value
        End Set
    End Property

    Public Property TextAlignment As HorizontalAlignment
        Get
            Return TextAlign
        End Get
        Set(value As HorizontalAlignment)
            TextAlign = value
        End Set
    End Property
End Class

' The same box under the name frmSettings uses.
Public Class StyledTextBox
    Inherits CustomTextBox
End Class
End Namespace
