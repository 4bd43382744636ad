Namespace JustABitFaster
''' <summary>
''' The hosts page's add/edit dialog: address, host name, comment and the active switch. OK returns
''' DialogResult.OK and the page reads the boxes; Cancel closes.
''' </summary>
Public Class frmHostsEdit
    Public isNew As Boolean
    Public indx As Integer

    Private Sub frmHostsEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = If(isNew, My.Resources.HostsEditNew, My.Resources.HostsEditEdit)
    End Sub
End Class
End Namespace
