' Stand-in for one member of Visual Basic's run-time under Mono, compiled only off Windows (see
' src/DupCheck.vbproj). Mono's My.Computer.FileSystem.DeleteFile runs its DeleteDirectory, so
' every delete of an existing file throws DirectoryNotFoundException. This hands the call on to
' the shared Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile, which works here.
Namespace My

    Partial Friend Class MyComputer

        Public Shadows ReadOnly Property FileSystem() As MyFileSystem
            Get
                Return New MyFileSystem()
            End Get
        End Property
    End Class

    Friend Class MyFileSystem

        Public Sub DeleteFile(ByVal file As String, ByVal showUI As Global.Microsoft.VisualBasic.FileIO.UIOption, ByVal recycle As Global.Microsoft.VisualBasic.FileIO.RecycleOption)
            Global.Microsoft.VisualBasic.FileIO.FileSystem.DeleteFile(file, showUI, recycle)
        End Sub
    End Class
End Namespace
