Public Class ShowTreeTests
    <Fact>
    Public Sub PathIsTheCabinetParameterElseEmptyWithPathRootKept()
        Dim tree As New ShowTree With {.pathRoot = "kept"}
        Execute("DELETE FROM cab_Param WHERE par_Section = 'Path'")
        Assert.Equal("", tree.getPath())
        Assert.Equal("kept", tree.pathRoot)
        Execute("INSERT INTO cab_Param VALUES ('Path', 'Path_Intradoc', @p0)", "C:\Docs")
        Assert.Equal("C:\Docs", tree.getPath())
        Assert.Equal("C:\Docs", tree.pathRoot)
    End Sub
End Class
