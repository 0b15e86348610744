''' <summary>
''' A fresh working folder for a test: the program's "C:\ProgramData\MembershipManager2" lies below it,
''' and the company library and output folders of the stand-ins are set to folders inside it.
''' </summary>
Public Module Fresh
    Public Root As String

    ''' <summary>Makes the folder, changes into it and returns the program's data folder inside it.</summary>
    Public Function Folder() As String
        Root = Path.Combine(Path.GetTempPath(), "welnovia-test-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(Root)
        Environment.CurrentDirectory = Root
        Return Path.Combine(Root, "C:", "ProgramData", "MembershipManager2")
    End Function
End Module
