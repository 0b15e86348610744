' Stands in for members of Visual Basic's run-time library (Microsoft.VisualBasic.FileSystem) that fail under
' Mono with a Windows path: Mono takes the backslashes as part of a folder's name. Each member reads the path
' as Windows does and hands on to the run-time library.
Namespace WelnoVia
    Public Module VBRuntimeFileSystem
        Public Sub MkDir(ByVal Path As String)
            Microsoft.VisualBasic.FileSystem.MkDir(Path.Replace("\"c, "/"c))
        End Sub
    End Module
End Namespace
