' Converts typed coordinates into signed decimal degrees, flags map bounds that sit exactly on the
' map's limits, lets the user point the program at a browser executable, and runs a one-off check
' for a newer version. ParseLatLon works only on its argument. RaiseDimsWarning reads the four
' bound text boxes and sets three warning labels. The browser button writes the chosen path into
' the matching user setting and saves settings at once. The update timer switches itself off on
' its first tick and leaves the outcome in m_strUpgradeFile, which is cleared when the user
' declines or anything fails.
Option Explicit On 

Partial Public Class IEBUrlBuilder
    Inherits System.Windows.Forms.Form

#Region " Helpers."


    ''' <summary>
    ''' Returns a coordinate as signed decimal degrees, with south and west negative. The trimmed,
    ''' upper-cased text picks the path. Val reads each number, taking only the leading numeric
    ''' characters and always treating a period as the decimal point, so "45.5N" reads as 45.5.
    ''' Degree-minute results are formatted with four decimals, so "33 52 S" gives -33.8667. Degrees
    ''' with a letter keep Val's own form, so "45 S" gives -45.
    ''' </summary>
    Private Function ParseLatLon(ByVal IncomingValue As String) As String

        Dim arrLatLon() As String

        Dim strOutput As String = ""
        Dim strLeftOvers As String = ""
        Dim intDeg As Integer = 0
        Dim decMin As Decimal = 0D
        Dim decSec As Decimal = 0D
        Dim decTotal As Decimal = 0D

        ' Upper-casing lets the hemisphere tests below compare against capital letters only.
        Dim strCurrent As String = IncomingValue.Trim.ToUpper

        '(°) made with alt 248 or alt 0176 on the keypad with numlock on

        If strCurrent.Contains(" ") OrElse strCurrent.Contains("°") Then

            ' Degree, minute and second signs count as spaces, and empty parts are dropped, so
            ' "45°30'N" and "45  30 N" both give three parts.
            arrLatLon = strCurrent.Replace("°", " ").Replace("'", " ").Replace("""", " ").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            ' The count of parts decides the layout. One part is bare degrees. Two parts are
            ' degrees with a letter, or degrees and minutes. Three parts are degrees and minutes
            ' with a letter, or degrees, minutes and seconds. Four parts are all of these with a
            ' letter. No parts, or more than four, give an empty string.
            Select Case arrLatLon.Length

                ' Reached for degrees alone with a degree sign, such as "45°", which Val reads.
                Case 1

                    If strCurrent.EndsWith("N") OrElse strCurrent.EndsWith("E") Then

                        strOutput = Val(IncomingValue).ToString(CultureInfo.InvariantCulture)

                    ElseIf strCurrent.EndsWith("S") OrElse strCurrent.EndsWith("W") Then

                        strOutput = (-Val(IncomingValue)).ToString(CultureInfo.InvariantCulture)

                    Else
                        strOutput = Val(IncomingValue).ToString(CultureInfo.InvariantCulture)

                    End If

                Case 2

                    ' A second part that is a single hemisphere letter means plain degrees;
                    ' anything else is read as minutes.
                    If arrLatLon(1).ToUpper = "N" OrElse arrLatLon(1).ToUpper = "S" OrElse arrLatLon(1).ToUpper = "E" OrElse arrLatLon(1).ToUpper = "W" Then

                        If arrLatLon(1).ToUpper = "S" OrElse arrLatLon(1).ToUpper = "W" Then

                            strOutput = (-Val(arrLatLon(0))).ToString(CultureInfo.InvariantCulture)

                        Else

                            strOutput = Val(arrLatLon(0)).ToString(CultureInfo.InvariantCulture)

                        End If

                    Else

                        ' Degrees are held in an Integer, so a fractional degree part is rounded
                        ' to a whole number before minutes are added. Minutes and seconds take
                        ' the sign of the degrees, so "-12 45" gives -12.75.
                        intDeg = Val(arrLatLon(0))
                        decMin = Val(arrLatLon(1)) / 60
                        ' The sign test reads the text, not intDeg, so "-0 30" still gives -0.5000
                        ' even though the whole degrees are zero.
                        decTotal = intDeg + If(arrLatLon(0).StartsWith("-"), -decMin, decMin)
                        strOutput = decTotal.ToString("0.0000", CultureInfo.InvariantCulture)

                    End If

                Case 3

                    ' A third part that is a hemisphere letter means degrees and minutes;
                    ' otherwise the three parts are degrees, minutes and seconds.
                    If arrLatLon(2).ToUpper = "N" OrElse arrLatLon(2).ToUpper = "S" OrElse arrLatLon(2).ToUpper = "E" OrElse arrLatLon(2).ToUpper = "W" Then

                        intDeg = Val(arrLatLon(0))
                        decMin = Val(arrLatLon(1)) / 60D
                        decTotal = intDeg + If(arrLatLon(0).StartsWith("-"), -decMin, decMin)
                        ' South and west are applied by putting a minus sign before the formatted
                        ' text rather than by negating the value.
                        If arrLatLon(2).ToUpper = "S" OrElse arrLatLon(2).ToUpper = "W" Then

                            strOutput = "-" & decTotal.ToString("0.0000", CultureInfo.InvariantCulture)

                        Else

                            strOutput = decTotal.ToString("0.0000", CultureInfo.InvariantCulture)

                        End If

                    Else

                        ' Example: "45 30 36" gives 45 + 30/60 + 36/3600 = 45.5100.
                        intDeg = Val(arrLatLon(0))
                        decMin = Val(arrLatLon(1)) / 60D
                        decSec = Val(arrLatLon(2)) / 3600D
                        decTotal = intDeg + If(arrLatLon(0).StartsWith("-"), -(decMin + decSec), decMin + decSec)
                        strOutput = decTotal.ToString("0.0000", CultureInfo.InvariantCulture)

                    End If

                Case 4

                    ' The fourth part is taken as the hemisphere without being checked, so
                    ' anything other than S or W counts as positive. Example: "151 12 36 E" gives
                    ' 151 + 0.2 + 0.01 = 151.2100.
                    intDeg = Val(arrLatLon(0))
                    decMin = Val(arrLatLon(1)) / 60D
                    decSec = Val(arrLatLon(2)) / 3600D
                    decTotal = intDeg + If(arrLatLon(0).StartsWith("-"), -(decMin + decSec), decMin + decSec)
                    If arrLatLon(3).ToUpper = "S" OrElse arrLatLon(3).ToUpper = "W" Then

                        strOutput = "-" & decTotal.ToString("0.0000", CultureInfo.InvariantCulture)

                    Else

                        strOutput = decTotal.ToString("0.0000", CultureInfo.InvariantCulture)

                    End If

                Case Else
                    strOutput = ""

            End Select

        Else

            ' Text with no space or degree sign is either a number with a trailing hemisphere
            ' letter, so "45.5S" gives -45.5, or it is handed back untouched, keeping its original
            ' spacing and case.
            If strCurrent.EndsWith("N") OrElse strCurrent.EndsWith("E") Then

                strOutput = Val(IncomingValue).ToString(CultureInfo.InvariantCulture)

            ElseIf strCurrent.EndsWith("S") OrElse strCurrent.EndsWith("W") Then

                strOutput = (-Val(IncomingValue)).ToString(CultureInfo.InvariantCulture)

            Else

                strOutput = IncomingValue

            End If

        End If

        Return strOutput

    End Function

    ''' <summary>
    ''' Shows warning labels when any bound sits exactly on a map limit: 180 or -180 longitude,
    ''' 88.92 or -88.92 latitude. The general warning appears only for tab 1, and stays on while any
    ''' bound is at a limit. The longitude and latitude labels each show only while their own
    ''' bounds are at a limit. All three clear when no bound is at a limit.
    ''' </summary>
    Private Sub RaiseDimsWarning(ByVal tabNumber As Integer)

        ' These are exact equalities on Val's result, so "88.920" counts as the limit while "88.9"
        ' does not.
        If Val(txtLonMin.Text) = -180D OrElse Val(txtLonMax.Text) = 180D OrElse Val(txtLatMin.Text) = -88.92 OrElse Val(txtLatMax.Text) = 88.92 Then

            ' For any tab other than 1 the general label is neither shown nor hidden here, so it
            ' keeps its earlier state while a bound stays at a limit.
            If tabNumber = 1 Then
                lblDimsWarning.Visible = True

            End If
            If Val(txtLonMin.Text) = -180D OrElse Val(txtLonMax.Text) = 180D Then
                lblLonLimit.Visible = True
            Else
                lblLonLimit.Visible = False
            End If

            If Val(txtLatMin.Text) = -88.92 OrElse Val(txtLatMax.Text) = 88.92 Then
                lblLatLimit.Visible = True
            Else
                lblLatLimit.Visible = False
            End If

        Else

            lblDimsWarning.Visible = False
            lblLatLimit.Visible = False
            lblLonLimit.Visible = False

        End If

    End Sub

#End Region

#Region " Controls."

    ''' <summary>
    ''' Lets the user pick a browser's executable by hand and stores its path in the setting for the
    ''' browser chosen in cboBrowser. Nothing happens for the default browser, or if the user
    ''' answers No, which is the preselected button.
    ''' </summary>
    Private Sub cmdFindBrowser_Click(sender As Object, e As EventArgs) Handles cmdFindBrowser.Click

        Dim ofd As OpenFileDialog
        Dim strInitialDir As String = ""

        ofd = New OpenFileDialog

        If cboBrowser.SelectedItem.ToString <> "<Default Browser>" Then

            If MessageBox.Show("This is only needed if you have the named browser installed but the Builder is failing to launch it. Yuo mat need administrator access for this." & vbCrLf & vbCrLf & _
                               "This can occur if the browser was not installed with the standard registry entries." & vbCrLf & vbCrLf & _
                               "Do you wish to proceed?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then

                ' The file name and folder only prefill the dialog. A browser name other than
                ' these four opens the dialog with no preset, and the chosen file is then stored
                ' nowhere, though settings are still saved.
                Select Case cboBrowser.SelectedItem.ToString

                    Case Is = "Chrome"

                        ofd.FileName = "chrome.exe"
                        ofd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Google\Chrome\Application"

                    Case Is = "Firefox"

                        ofd.FileName = "firefox.exe"
                        ofd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Mozilla Firefox"

                    Case Is = "Internet Explorer"

                        ofd.FileName = "iexplore.exe"
                        ofd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Internet Explorer"

                    Case Is = "Opera"

                        ofd.FileName = "opera.exe"
                        ofd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Opera"

                End Select

                If ofd.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                    Select Case cboBrowser.SelectedItem.ToString

                        Case Is = "Chrome"

                            My.Settings.ChromeExe = ofd.FileName

                        Case Is = "Firefox"

                            My.Settings.FireFoxExe = ofd.FileName

                        Case Is = "Internet Explorer"

                            My.Settings.IEExe = ofd.FileName

                        Case Is = "Opera"

                            My.Settings.OperaExe = ofd.FileName

                    End Select
                    My.Settings.Save()

                End If

            End If

        End If
        ' The dialog is disposed on every path, including when the user declines.
        ofd.Dispose()

    End Sub

#End Region

    ''' <summary>
    ''' Checks the version web file for a newer build and, if the user agrees, downloads the setup
    ''' file and keeps what the download returns in m_strUpgradeFile. When no upgrade is needed,
    ''' that field is left as it was.
    ''' </summary>
    Private Sub tmrUpdate_Tick(sender As Object, e As EventArgs) Handles tmrUpdate.Tick
        Dim blnNeeds As Boolean = False
        Dim clsVUC = New Updater.VersionChecker
        Dim strFile As String
        Dim er As Exception

        ' Stopping the timer first keeps further ticks from starting a second check while the
        ' message box below is open or the download runs.
        tmrUpdate.Enabled = False

        Try
            ' set the uc data
            'Version (provided by user of class)
            clsVUC.CurrentVersion = My.Application.Info.Version.ToString
            'Url web location of version info
            clsVUC.VersionWebFile = My.Settings.VersionWebFile
            'Folder where the application files will go for unzip
            clsVUC.ApplicationFolder = cAPPF.ApplicationFolderPath

            blnNeeds = clsVUC.NeedsUpgrade

            If blnNeeds Then
                'Get rid of all the _setup.exe files
                For Each strFile In My.Computer.FileSystem.GetFiles(cAPPF.ApplicationFolderPath)
                    ' Earlier setup downloads are removed before the user is asked, so they are
                    ' gone even when the answer is No. The match is made on the whole path text.
                    If strFile.Contains("_setup.exe") Then

                        My.Computer.FileSystem.DeleteFile(strFile)

                    End If
                Next


                If MessageBox.Show("Version " & clsVUC.NewVersion & " is available. If you click Yes the upgrade will run on exit. " & _
                                    "This requires your Internet connection to be active now, but not at close of the program." & vbCrLf & vbCrLf & _
                                    "Upgrade at program close?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    ' The download happens now, while the connection is up, as the message tells
                    ' the user.
                    m_strUpgradeFile = clsVUC.DownloadSetupFile

                Else


                    m_strUpgradeFile = ""
                End If

            End If

        Catch er

            ' Any failure in the check, the deletion or the download clears m_strUpgradeFile, so
            ' no half-finished result is left in it.
            m_strUpgradeFile = ""

        End Try

    End Sub

End Class
