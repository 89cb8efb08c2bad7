
''' <summary>
''' Checks what a start and a close do on a clean program folder. The first start writes the default
''' shapes file and fills the list from it, and a later start skips a blank line and a line with no
''' bounds. The end picker opens on today's UTC date, and closing writes the tick state to
''' settings.txt, keeping the other settings only when ticked.
''' </summary>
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
        File.WriteAllLines(Path.Combine(Folder, "AreaShapes.txt"), {"", "NO BOUNDS"}.Concat(lines))
        f = Start()
        Assert.Equal(lines.Count(Function(l) Not l.StartsWith("#")), f.cboAreaShapes.Items.Count)
        Close(f)
    End Sub

    <Fact>
    Public Sub EndPickerOpensOnTodayInUtcEastOfUtc()
        Dim zone = Environment.GetEnvironmentVariable("TZ")
        ' Etc/GMT-1 is one hour east of UTC, so from local midnight to 01:00 the local and UTC
        ' dates differ; ClearCachedData makes the new zone take effect.
        Environment.SetEnvironmentVariable("TZ", "Etc/GMT-1")
        TimeZoneInfo.ClearCachedData()
        Try
            Clean()
            Dim f = Start()
            Assert.Equal(Date.UtcNow.Date, f.dtpEnd.Value.Date)
            Close(f)
        Finally
            Environment.SetEnvironmentVariable("TZ", zone)
            TimeZoneInfo.ClearCachedData()
        End Try
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub ClosingSavesSettingsOnlyWhenTickedAndRemembersTheBox(save As Boolean)
        Clean()
        Dim f = Start()
        f.chkSaveSettings.Checked = save
        f.chkAllMags.Checked = False
        f.nudMagMin.Value = 5
        f.cboMapType.SelectedIndex = 2
        Close(f)
        Assert.Equal(save.ToString(), File.ReadAllText(Path.Combine(Folder, "settings.txt")).Trim())
        ' Reload reads the settings back from storage, so the next start sees only what closing
        ' saved.
        Settings.Default.Reload()
        f = Start()
        Assert.Equal(save, f.chkSaveSettings.Checked)
        Assert.Equal(Not save, f.chkAllMags.Checked)
        ' Without saving, the defaults come back: minimum magnitude 4 and map type index 0.
        Assert.Equal(If(save, 5D, 4D), f.nudMagMin.Value)
        Assert.Equal(If(save, 2, 0), f.cboMapType.SelectedIndex)
        Close(f)
    End Sub

End Class
