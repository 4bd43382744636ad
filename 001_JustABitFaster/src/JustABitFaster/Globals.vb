Namespace JustABitFaster
''' <summary>The data folder and this installation's id, as Activation uses them.</summary>
Public NotInheritable Class Globals
    Public NotInheritable Class Paths
        ''' <summary>The data folder the three programs share (ends with a separator).</summary>
        Public Shared ReadOnly Property DataFolder As String
            Get
                Return JustABitFaster.Service.AppConfiguration.DataFolder
            End Get
        End Property
    End Class

    ''' <summary>A GUID made on first use and kept in the data folder.</summary>
    Public Shared ReadOnly Property InstallationId As String
        Get
            Dim l_file As String = Paths.DataFolder & "installation.id"
            If Not IO.File.Exists(l_file) Then IO.File.WriteAllText(l_file, Guid.NewGuid().ToString())
            Return IO.File.ReadAllText(l_file).Trim()
        End Get
    End Property
End Class
End Namespace
