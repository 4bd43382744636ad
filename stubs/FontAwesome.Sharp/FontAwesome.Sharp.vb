' Stand-in for the FontAwesome.Sharp package, which no registry serves. Written from its callers:
' a button and a picture box that keep the icon settings the forms give them. Icons are not drawn.
Namespace FontAwesome.Sharp

''' <summary>The icons the forms name. Others are passed as numbers and kept as they are.</summary>
Public Enum IconChar
    None = 0
    Cog
    Database
    Exclamation
    Fire
    Memory
    Minus
    PaperPlane
    Plus
    Times
    Trash
    TrashAlt
    TurnDown
    TurnUp
End Enum

Public Enum IconFont
    Auto = 0
    Regular
End Enum

''' <summary>A plain button that keeps its icon settings.</summary>
Public Class IconButton
    Inherits Button

    Public Property IconChar As IconChar
    Public Property IconColor As Color = Color.Black
    Public Property IconFont As IconFont
    Public Property IconSize As Integer = 48
End Class

''' <summary>A plain picture box that keeps its icon settings.</summary>
Public Class IconPictureBox
    Inherits PictureBox

    Public Property IconChar As IconChar
    Public Property IconColor As Color = Color.Black
    Public Property IconFont As IconFont
    Public Property IconSize As Integer = 32
End Class

End Namespace
