
Public Class StartTests

    <Fact>
    Public Sub FirstStartWritesDefaultShapesAndShowsVersion()
        Clean()
        Dim f = Start()
        Dim lines = File.ReadAllLines(Path.Combine(Folder, "AreaShapes.txt"))
        Assert.Contains("YELLOWSTONE PARK,44.1023,45.1085,-111.1074,-109.9800,0", lines)
        Assert.Equal(lines.Count(Function(l) Not l.StartsWith("#")), f.cboAreaShapes.Items.Count)
        Assert.Equal("ALEUTIAN ISLANDS(IEB)", f.cboAreaShapes.Text)
        Assert.Equal(GetType(Form1).Assembly.GetName().Version.ToString(), f.lblVer.Text)
        Close(f)
    End Sub

End Class
