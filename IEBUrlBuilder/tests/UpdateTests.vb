''' <summary>
''' A folder served on 127.0.0.1 by python's http.server, as the update server; the downloads go
''' through the stubs/ stand-in for Urlmon.dll.
''' </summary>
Public Class UpdateSite
    Implements IDisposable

    ''' <summary>
    ''' A uniquely named folder for the server to serve.
    ''' </summary>
    Friend ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "ieb-site-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' A random port between 20000 and 39999.
    ''' </summary>
    Private ReadOnly m_port As Integer = 20000 + New Random().Next(20000)
    Private ReadOnly m_server As Process

    Public Sub New()
        Directory.CreateDirectory(Dir)
        File.Copy(Path.Combine(Stubs, "update-server", "ieburlbld_setup.exe"), Path.Combine(Dir, "ieburlbld_setup.exe"))
        ' Serves Dir on the loopback address; standard output and error are redirected so the
        ' server's log does not reach the test output.
        m_server = Process.Start(New ProcessStartInfo("python3", $"-m http.server {m_port} --bind 127.0.0.1 --directory {Dir}") With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
        ' Tries a TCP connection up to 100 times, 100 ms apart, until the server accepts; after
        ' that it goes on regardless.
        For i = 1 To 100
            Try
                Using New Net.Sockets.TcpClient("127.0.0.1", m_port)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Friend Function Url(name As String) As String
        Return $"http://127.0.0.1:{m_port}/{name}"
    End Function

    ''' <summary>Writes the version file: the version, then the setup file's address.</summary>
    Friend Function Publish(version As String) As String
        ' Two lines ended with LF: the version, then the setup file's address.
        File.WriteAllText(Path.Combine(Dir, "ver.txt"), version & vbLf & Url("ieburlbld_setup.exe") & vbLf)
        Return Url("ver.txt")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The fixture is disposed once the class's tests end, which stops the server.
        m_server.Kill()
    End Sub

End Class

Public Class UpdateTests
    Implements IClassFixture(Of UpdateSite)

    Private ReadOnly m_site As UpdateSite
    Private ReadOnly m_setupLog As String = Path.GetTempFileName()

    ''' <summary>
    ''' One UpdateSite is built for the class and passed to each test; SETUP_LOG gives the setup
    ''' program a file to write to when it runs.
    ''' </summary>
    Public Sub New(site As UpdateSite)
        m_site = site
        Environment.SetEnvironmentVariable("SETUP_LOG", m_setupLog)
    End Sub

    <Theory>
    <InlineData("Yes")>
    <InlineData("No")>
    Public Sub NewerVersionIsOfferedAndYesDownloadsTheSetupThatRunsAtClose(reply As String)
        Clean()
        Settings.Default.VersionWebFile = m_site.Publish("99.0.0.0")
        Answer(reply)
        Dim f = Start()
        ' Gives the check and the download time to finish.
        Pump(1500)
        Assert.Equal(New String() {"IEB Url Builder"}, Dialogs)
        Assert.Equal(reply = "Yes", File.Exists(Path.Combine(Folder, "ieburlbld_setup.exe")))
        Close(f)
        ' The setup runs only after the form closes, and only after Yes was chosen.
        Pump(2500)
        Assert.Equal(If(reply = "Yes", "setup ran" & vbLf, ""), File.ReadAllText(m_setupLog))
    End Sub

    <Fact>
    Public Sub SameVersionAsksNothing()
        Clean()
        ' The published version equals the assembly's own, so no question is asked.
        Settings.Default.VersionWebFile = m_site.Publish(GetType(Form1).Assembly.GetName().Version.ToString())
        Dim f = Start()
        Pump(1000)
        Assert.Empty(Dialogs)
        Close(f)
    End Sub

    ''' <summary>
    ''' Builds a checker without the form; when no web file is given, newVersion is published and
    ''' its address used, and downloads land in the temp folder.
    ''' </summary>
    Private Function Check(current As String, newVersion As String, Optional webFile As String = Nothing) As Updater.VersionChecker
        Dim vc As New Updater.VersionChecker()
        vc.CurrentVersion = current
        vc.VersionWebFile = If(webFile, m_site.Publish(newVersion))
        vc.ApplicationFolder = Path.GetTempPath()
        Return vc
    End Function

    <Theory>
    <InlineData("1.2.3.4", "2.0.0.0", True)>
    <InlineData("1.2.3.4", "1.1.9.9", False)>
    <InlineData("1.2.3.4", "1.2.4.0", True)>
    <InlineData("1.2.3.4", "1.2.3.5", True)>
    <InlineData("1.2.3.4", "1.2.3.4", False)>
    Public Sub ComparesPartByPart(current As String, newVersion As String, needed As Boolean)
        Dim vc = Check(current, newVersion)
        Assert.Equal(needed, vc.NeedsUpgrade())
        Assert.Equal(newVersion, vc.NewVersion)
        Assert.Empty(vc.ProcessMessages())
    End Sub

    <Fact>
    Public Sub SetupFileThatCannotBeReplacedIsNoDownload()
        Dim vc = Check("1.0.0.0", "2.0.0.0")
        Assert.True(vc.NeedsUpgrade())
        Dim setup = Path.Combine(Path.GetTempPath(), "ieburlbld_setup.exe")
        ' An existing setup file that cannot be deleted makes the download return "" with a single
        ' message beginning "Error: ".
        File.WriteAllText(setup, "old")
        ' An immutable file cannot be deleted, as a file locked by another process on Windows.
        Process.Start("chattr", "+i " & setup).WaitForExit()
        Try
            Assert.Equal("", vc.DownloadSetupFile())
            Assert.StartsWith("Error: ", Assert.Single(vc.ProcessMessages()))
        Finally
            ' The flag is cleared in Finally so the file can be deleted whatever the asserts did.
            Process.Start("chattr", "-i " & setup).WaitForExit()
            File.Delete(setup)
        End Try
    End Sub

    ''' <summary>
    ''' Each row makes one step fail: a blank current version, an empty web file address, a file the
    ''' server lacks, three parts against four, or an empty version file.
    ''' </summary>
    <Theory>
    <InlineData(" ", "1.0.0.0", "ver.txt", "Current version is blank. Nothng to compare.")>
    <InlineData("1.0.0.0", "1.0.0.0", "", "One or other of Version File and Target File is blank, or both. Cannot compare.")>
    <InlineData("1.0.0.0", "1.0.0.0", "missing.txt", "Download failed.")>
    <InlineData("1.0.0.0", "1.0.1", "ver.txt", "Version format error: Dot values count different.")>
    <InlineData("1.0.0.0", "", "ver.txt", "General error: ")>
    Public Sub ReportsWhyNothingWasCompared(current As String, newVersion As String, webFile As String, message As String)
        Dim vc = Check(current, newVersion)
        ' Only rows with another file name change the address, and "" clears it.
        If webFile <> "ver.txt" Then vc.VersionWebFile = If(webFile = "", "", m_site.Url(webFile))
        ' Overwrites the version file that Check just published, leaving it empty.
        If newVersion = "" Then File.WriteAllText(Path.Combine(m_site.Dir, "ver.txt"), "")
        Assert.False(vc.NeedsUpgrade())
        Assert.StartsWith(message, Assert.Single(vc.ProcessMessages()))
    End Sub

End Class
