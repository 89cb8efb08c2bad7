''' <summary>
''' cmdSend through the form: the links it composes, where they go, and which targets are sent.
''' The browser is the stubs/ stand-in, chosen as Chrome with its path stored.
''' </summary>
Public Class SendTests

    ''' <summary>
    ''' The default whole-world bounds in long names for the map link; ShortBox holds the same
    ''' bounds in the short names used by the table and 3D viewer links.
    ''' </summary>
    Private Const Box As String = "&maxlat=88.92&minlat=-88.92&maxlon=179.9999&minlon=-179.9999"
    Private Const ShortBox As String = "&xla=88.92&nla=-88.92&xlo=179.9999&nlo=-179.9999"
    ''' <summary>
    ''' Passed to the browser program in BROWSER_LOG; Browsed reads one launched link per line.
    ''' </summary>
    Private ReadOnly m_log As String = Path.GetTempFileName()

    Private Function StartSending(output As String) As Form1
        Clean()
        ' The Chrome path is set before Start and cboBrowser index 1 picked, so launches run the
        ' program in the stubs folder.
        Settings.Default.ChromeExe = Path.Combine(Stubs, "browser")
        Environment.SetEnvironmentVariable("BROWSER_LOG", m_log)
        Dim f = Start()
        f.cboBrowser.SelectedIndex = 1
        ' Find searches nested controls, so the output radio button is found by name wherever it
        ' sits.
        CType(f.Controls.Find(output, True)(0), RadioButton).Checked = True
        ' A clipboard holding "-" shows when a send skipped the clipboard.
        Clipboard.SetText("-")
        Return f
    End Function

    Private Function Browsed() As String()
        ' The launched programs write the log on their own; half a second lets them finish.
        Pump(500)
        Return File.ReadAllLines(m_log)
    End Function

    <Fact>
    Public Sub MapLinkUsesLongNamesCaptionAndMapType()
        Dim f = StartSending("optClipboard")
        ' The caption is trimmed and percent-encoded (":" as %3A, "," as %2C, space as %20); map
        ' type index 1 gives mt=sat, where index 0 gives mt=hyb.
        f.txtMapCaption.Text = " North: coast, deep "
        f.cboMapType.SelectedIndex = 1
        f.cmdSend.PerformClick()
        Assert.Equal("http://www.iris.edu/ieb/index.html?caller=qvs&starttime=1970-01-01&endtime=" & Tomorrow() & "&orderby=time-desc&limit=100" & Box & "&sbl=1&name=North%3A%20coast%2C%20deep&mt=sat", Clipboard.GetText())
        Close(f)
    End Sub

    <Fact>
    Public Sub TableLinkUsesShortNamesRegionAndDefaultTitles()
        Dim f = StartSending("optClipboard")
        f.chkSend2HTML.Checked = True
        f.chkSend2Map.Checked = False
        f.txtMapCaption.Text = "Rift"
        f.chkPB.Checked = True
        ' Priority index 1 sends ob=mag-desc, chkPB adds pbl=1, the caption goes as rgn, and empty
        ' title boxes get default texts describing the count and filters.
        f.cboPriority.SelectedIndex = 1
        f.cmdSend.PerformClick()
        Assert.Equal("http://www.iris.edu/ieb/evtable.phtml?caller=qvs&st=1970-01-01&et=" & Tomorrow() & "&ob=mag-desc&li=100" & ShortBox & "&sbl=1&pbl=1&rgn=Rift" &
                     "&title=IEB%20export%3A%20100%20earthquakes%20as%20an%20HTML%20table." &
                     "&stitle=from%20the%20earliest%20to%20the%20latest%20available%2C%20all%20mags%2C%20all%20depths%2C%20with%20priority%20for%20magnitude%2C%20and%20limited%20to%20100.", Clipboard.GetText())
        ' Once filled, the title boxes replace the default texts.
        f.txtHTMLTitle.Text = "Quakes: big, small"
        f.txtHTMLSubTitle.Text = "a b"
        f.cmdSend.PerformClick()
        Assert.EndsWith("&rgn=Rift&title=Quakes%3A%20big%2C%20small&stitle=a%20b", Clipboard.GetText())
        Close(f)
    End Sub

    <Fact>
    Public Sub ThreeDViewerLinkUsesShortNames()
        Dim f = StartSending("optClipboard")
        f.chkSendTo3DV.Checked = True
        f.chkSend2Map.Checked = False
        f.cmdSend.PerformClick()
        Assert.Equal("http://www.iris.edu/3dv/index.html?caller=qvs&st=1970-01-01&et=" & Tomorrow() & "&ob=time-desc&li=100" & ShortBox & "&sbl=1", Clipboard.GetText())
        Close(f)
    End Sub

    <Theory>
    <InlineData("optClipboard", True, False)>
    <InlineData("optBrowser", False, True)>
    <InlineData("optOutputBoth", True, True)>
    Public Sub OutputOptionsChooseClipboardBrowserOrBoth(output As String, clip As Boolean, browser As Boolean)
        Dim f = StartSending(output)
        f.cmdSend.PerformClick()
        ' The default map link: newest first, 100 events, the whole world and the hybrid map.
        Dim link = "http://www.iris.edu/ieb/index.html?caller=qvs&starttime=1970-01-01&endtime=" & Tomorrow() & "&orderby=time-desc&limit=100" & Box & "&sbl=1&mt=hyb"
        Assert.Equal(If(clip, link, "-"), Clipboard.GetText())
        ' The log stays empty when the browser is not an output.
        Assert.Equal(If(browser, {link}, {}), Browsed())
        Close(f)
    End Sub

    <Fact>
    Public Sub SendAllSendsEveryTargetAndUntickingOneKeepsTheOthers()
        Dim f = StartSending("optBrowser")
        ' Send All ticks the three targets, so three links are launched.
        f.chkSendAll.Checked = True
        f.cmdSend.PerformClick()
        ' The browsers run side by side, so the log's order is theirs.
        Assert.Equal({"http://www.iris.edu/3dv/index.html", "http://www.iris.edu/ieb/evtable.phtml", "http://www.iris.edu/ieb/index.html"},
                     Browsed().Select(Function(l) l.Split("?"c)(0)).OrderBy(Function(l) l, StringComparer.Ordinal))
        ' Unticking one target clears Send All but keeps the others; ticking and then unticking
        ' Send All leaves only the map.
        f.chkSendTo3DV.Checked = False
        Assert.Equal({False, True, True, False}, {f.chkSendAll.Checked, f.chkSend2HTML.Checked, f.chkSend2Map.Checked, f.chkSendTo3DV.Checked})
        f.chkSendAll.Checked = True
        f.chkSendAll.Checked = False
        Assert.Equal({False, False, True, False}, {f.chkSendAll.Checked, f.chkSend2HTML.Checked, f.chkSend2Map.Checked, f.chkSendTo3DV.Checked})
        ' With no target ticked, Send ticks the map again and sends it, giving a fourth log line
        ' after the first three.
        f.chkSend2Map.Checked = False
        f.cmdSend.PerformClick()
        Assert.True(f.chkSend2Map.Checked)
        Assert.Equal(4, Browsed().Length)
        Close(f)
    End Sub

    <Fact>
    Public Sub FindBrowserStoresThePickedProgramThatLaunchThenUses()
        Dim f = StartSending("optBrowser")
        ' The Firefox path is cleared first, so the prompt is answered Yes and the picked program
        ' is stored and then launched once by the next send.
        Settings.Default.FireFoxExe = ""
        f.cboBrowser.SelectedIndex = 2
        Answer("Yes")
        Answer("Open", Path.Combine(Stubs, "browser"))
        f.cmdFindBrowser.PerformClick()
        Assert.Equal(Path.Combine(Stubs, "browser"), Settings.Default.FireFoxExe)
        f.cmdSend.PerformClick()
        Assert.Single(Browsed())
        Close(f)
    End Sub

End Class
