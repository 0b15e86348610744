Imports WelnoVia

''' <summary>Setup jobs: Linked Items and what it lets run.</summary>
Public Class SetupTests
    <Fact>
    Public Sub LinkedItemsSetsTheMemberTypeListInTheDataSet()
        Dim data = Fresh.StartLinked()
        Assert.Equal(1, CInt(AModule1.MemberBoxNbr))
        Fresh.Quit()
        Assert.Contains("DS-MemberBoxNbr=1", File.ReadAllLines(Fresh.DataFile(data, "MBDataSet")))
    End Sub
End Class
