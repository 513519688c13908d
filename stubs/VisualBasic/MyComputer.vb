' STAND-IN for My.Computer.FileSystem under Mono, compiled into the program. Mono's VB runtime
' looks up a file's long name by listing its parent folder before it deletes it; for a Windows
' path such as C:\x\y.png that parent is the working folder, the lookup finds nothing and throws.
' The program calls only DeleteFile, so this serves that call with the plain .NET one.
Namespace My

    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As New DriveFileSystem
    End Class

    Friend Class DriveFileSystem
        ''' <summary>Deletes file; like the VB call, a missing file is an error.</summary>
        Public Sub DeleteFile(file As String)
            If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException(Nothing, file)
            IO.File.Delete(file)
        End Sub
    End Class

End Namespace
