Public Class BookTests
    <Fact>
    Sub NewBookWritesFolderWbbAndResources()
        Dim dir As String = App.NewBook("book1")
        Assert.True(File.Exists(dir & ".wbb"))
        Assert.True(File.Exists(Path.Combine(dir, "index.html")))
        Assert.True(File.Exists(Path.Combine(dir, "resources", "webbookbinder.xml")))
        Assert.True(File.Exists(Path.Combine(dir, "resources", "webbookbinder.swf")))
    End Sub
End Class
