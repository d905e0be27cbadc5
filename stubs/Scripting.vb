' Stand-in for the COM scripting runtime's FileSystemObject (not to be had here): only the
' members the program calls, doing the real work through System.IO.
Namespace Scripting

    Public Class FileSystemObject
        Public Function FileExists(ByVal FileSpec As String) As Boolean
            Return System.IO.File.Exists(FileSpec)
        End Function
    End Class

    ''' <summary>The creatable class behind FileSystemObject; the program uses both names.</summary>
    Public Class FileSystemObjectClass
        Inherits FileSystemObject
    End Class

End Namespace
