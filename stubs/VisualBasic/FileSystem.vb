' Stand-in for one member of Visual Basic's run-time library that fails under Mono:
' My.Computer.FileSystem.DirectoryExists hands a relative path with backslashes (C:\Retr0-Temp)
' to Directory.Exists unchanged, which does not find the folder that the other members make and
' remove there. It looks at the full path, as those do; the other members hand on to the library.
Imports Microsoft.VisualBasic.FileIO

Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As New FileSystemStandIn(MyBase.FileSystem)
    End Class

    Friend Class FileSystemStandIn
        Private ReadOnly Proxy As MyServices.FileSystemProxy

        Friend Sub New(proxy As MyServices.FileSystemProxy)
            Me.Proxy = proxy
        End Sub

        Public ReadOnly Property SpecialDirectories As MyServices.SpecialDirectoriesProxy
            Get
                Return Proxy.SpecialDirectories
            End Get
        End Property

        Public Function DirectoryExists(directory As String) As Boolean
            Return IO.Directory.Exists(IO.Path.GetFullPath(directory))
        End Function

        Public Sub CreateDirectory(directory As String)
            Proxy.CreateDirectory(directory)
        End Sub

        Public Sub DeleteDirectory(directory As String, onDirectoryNotEmpty As DeleteDirectoryOption)
            Proxy.DeleteDirectory(directory, onDirectoryNotEmpty)
        End Sub

        Public Sub MoveDirectory(sourceDirectoryName As String, destinationDirectoryName As String)
            Proxy.MoveDirectory(sourceDirectoryName, destinationDirectoryName)
        End Sub
    End Class
End Namespace
