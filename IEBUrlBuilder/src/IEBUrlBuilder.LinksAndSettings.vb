' Builds event-browser links from the form's filter controls and sends each one to a browser, to
' the clipboard, or to both. BuildURL runs on the send button and assembles up to three links:
' map, HTML table and 3D viewer. It builds them from shared helpers for dates, magnitude, depth,
' priority and latitude/longitude, each taking a flag that picks long or short parameter names.
' Launch opens a link in the browser chosen in cboBrowser. The checkbox handlers and BuildURL
' share the m_bLoading field so that changes made in code do not set off handler logic. Load fills
' the controls from My.Settings and reads the area-shape list from a text file, and FormClosing
' writes the settings back.
Partial Public Class IEBUrlBuilder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles each checked target in turn (map, then table, then 3D viewer) and reuses cURL, so
    ''' each link is finished and sent before the next begins. With several targets and clipboard
    ''' output, only the last link stays on the clipboard.
    ''' </summary>
    Private Sub BuildURL(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
        Dim strMapURL As String = "http://www.iris.edu/ieb/index.html"
        Dim strTableURL As String = "http://www.iris.edu/ieb/evtable.phtml"
        Dim str3DVURL As String = "http://www.iris.edu/3dv/index.html"
        Dim cURL As New System.Text.StringBuilder("")
        Dim cHelper As New System.Text.StringBuilder("")
        If chkSend2HTML.Checked = False AndAlso chkSend2Map.Checked = False AndAlso chkSendTo3DV.Checked = False Then
            ' When no target is checked the map is switched on; the raised flag stops
            ' chkSend2Map's handler from clearing chkSendAll.
            m_bLoading = True
            chkSend2Map.Checked = True
            m_bLoading = False
        End If
        ' Lets the form repaint the checkbox just set before any message box appears.
        Windows.Forms.Application.DoEvents()
        ' DateValue drops the time part, so the prompt concerns the same calendar day; answering
        ' No returns before any link is built or sent.
        If DateValue(dtpStart.Value) = DateValue(dtpEnd.Value) AndAlso chkAllDates.Checked = False Then
            If MessageBox.Show("The start end finish date are the same. Is this what you wanted?", AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        End If
        'Do the map
        If chkSend2Map.Checked = True Then
            ' The map link uses long parameter names and passes FirstItem True, because its base
            ' already ends in "&". The table and 3D links end in "?caller=qvs" and take the date
            ' string with its leading "&".
            cURL.Length = 0
            cURL.Append(strMapURL & "?caller=qvs&")
            cURL.Append(BuildDateString(False, True))
            If chkAllMags.Checked = False Then cURL.Append(BuildMagnitudeString(False))
            If chkAllDepths.Checked = False Then cURL.Append(BuildDepthString(False))
            cURL.Append(BuildPriorityString(False))
            ' cboNumEvents needs a selection here, as SelectedItem is read without a check in all
            ' three branches.
            cURL.Append("&limit=" & cboNumEvents.SelectedItem.ToString.Trim)
            cURL.Append(BuildLatLonString(False))
            cURL.Append("&sbl=1")
            If chkPB.Checked = True Then cURL.Append("&pbl=1")
            ' The caption goes out as name= on the map link and as rgn= on the table link.
            If txtMapCaption.Text.Trim > "" Then
                cHelper.Length = 0
                cHelper.Append(txtMapCaption.Text.Trim)
                ' Spaces, colons, commas, ampersands, hashes and equals signs are percent-encoded,
                ' so "North: coast, deep" becomes "North%3A%20coast%2C%20deep". Other characters
                ' go into the link as typed.
                cHelper.Replace(" ", "%20")
                cHelper.Replace(":", "%3A")
                cHelper.Replace(",", "%2C")
                cHelper.Replace("&", "%26").Replace("#", "%23").Replace("=", "%3D")
                cURL.Append("&name=" & cHelper.ToString)
            End If
            ' Indexes outside 0 to 3 add no map-type parameter.
            Select Case cboMapType.SelectedIndex
                Case 0 ' "Hybrid"
                    cURL.Append("&mt=hyb")
                Case 1 ' "Satellite" 
                    cURL.Append("&mt=sat")
                Case 2 ' "Terrain" 
                    cURL.Append("&mt=ter")
                Case 3 ' "Road" 
                    cURL.Append("&mt=roa")
            End Select
            ' The radio buttons choose browser or clipboard; when neither is checked the link is
            ' both launched and then copied.
            If optBrowser.Checked = True Then
                Launch(cURL.ToString)
            Else
                If optClipboard.Checked = True Then
                    Clipboard.SetText(cURL.ToString)
                Else
                    Launch(cURL.ToString)
                    Clipboard.SetText(cURL.ToString)
                End If
            End If
        End If
        If chkSend2HTML.Checked = True Then
            cURL.Length = 0
            ' The table link uses the short names (st, et, nma, nde, ob, nla and so on) and li=
            ' instead of limit= for the event count.
            cURL.Append(strTableURL & "?caller=qvs")
            cURL.Append(BuildDateString(True, False))
            If chkAllMags.Checked = False Then cURL.Append(BuildMagnitudeString(True))
            If chkAllDepths.Checked = False Then cURL.Append(BuildDepthString(True))
            cURL.Append(BuildPriorityString(True))
            cURL.Append("&li=" & cboNumEvents.SelectedItem.ToString.Trim)
            cURL.Append(BuildLatLonString(True))
            cURL.Append("&sbl=1")
            If chkPB.Checked = True Then cURL.Append("&pbl=1")
            If txtMapCaption.Text.Trim > "" Then
                cHelper.Length = 0
                cHelper.Append(txtMapCaption.Text.Trim)
                cHelper.Replace(" ", "%20")
                cHelper.Replace(":", "%3A")
                cHelper.Replace(",", "%2C")
                cHelper.Replace("&", "%26").Replace("#", "%23").Replace("=", "%3D")
                cURL.Append("&rgn=" & cHelper.ToString)
            End If
            ' An empty title gets a fixed one naming the limit; with a limit of 25 it decodes to
            ' "IEB export: 25 earthquakes as an HTML table." A typed title is encoded without
            ' trimming, unlike the caption.
            If txtHTMLTitle.Text.Trim = "" Then
                cURL.Append("&title=IEB%20export%3A%20" & cboNumEvents.SelectedItem.ToString.Trim & "%20earthquakes%20as%20an%20HTML%20table.")
            Else
                cHelper.Length = 0
                cHelper.Append(txtHTMLTitle.Text)
                cHelper.Replace(" ", "%20")
                cHelper.Replace(":", "%3A")
                cHelper.Replace(",", "%2C")
                cHelper.Replace("&", "%26").Replace("#", "%23").Replace("=", "%3D")
                cURL.Append("&title=" & cHelper.ToString)
            End If
            ' An empty subtitle is built from the filters. With all dates, magnitudes and depths
            ' checked, priority index 0 and a limit of 25, it decodes to "from the earliest to the
            ' latest available, all mags, all depths, with priority for most recent, and limited
            ' to 25."
            If txtHTMLSubTitle.Text.Trim = "" Then
                cURL.Append("&stitle=from%20")
                If chkAllDates.Checked = True Then
                    cURL.Append("the%20earliest%20to%20the%20latest%20available%2C%20")
                End If
                If chkAllMags.Checked = True Then
                    cURL.Append("all%20mags%2C%20")
                End If
                If chkAllDepths.Checked = True Then
                    cURL.Append("all%20depths%2C%20")
                End If
                cURL.Append("with%20priority%20for%20")
                ' Any priority index other than 0 is described as magnitude.
                If cboPriority.SelectedIndex = 0 Then
                    cURL.Append("most%20recent")
                Else
                    cURL.Append("magnitude")
                End If
                cURL.Append("%2C%20")
                cURL.Append("and%20limited%20to%20" & cboNumEvents.SelectedItem.ToString & ".")
            Else
                cHelper.Length = 0
                cHelper.Append(txtHTMLSubTitle.Text)
                cHelper.Replace(" ", "%20")
                cHelper.Replace(":", "%3A")
                cHelper.Replace(",", "%2C")
                cHelper.Replace("&", "%26").Replace("#", "%23").Replace("=", "%3D")
                cURL.Append("&stitle=" & cHelper.ToString)
            End If
            If optBrowser.Checked = True Then
                Launch(cURL.ToString)
            Else
                If optClipboard.Checked = True Then
                    Clipboard.SetText(cURL.ToString)
                Else
                    Launch(cURL.ToString)
                    Clipboard.SetText(cURL.ToString)
                End If
            End If
        End If
        'do the 3DV
        If chkSendTo3DV.Checked = True Then
            cURL.Length = 0
            ' The 3D viewer link takes the same short-named filters as the table but no caption,
            ' title or subtitle.
            cURL.Append(str3DVURL & "?caller=qvs")
            cURL.Append(BuildDateString(True, False))
            If chkAllMags.Checked = False Then cURL.Append(BuildMagnitudeString(True))
            If chkAllDepths.Checked = False Then cURL.Append(BuildDepthString(True))
            cURL.Append(BuildPriorityString(True))
            cURL.Append("&li=" & cboNumEvents.SelectedItem.ToString.Trim)
            cURL.Append(BuildLatLonString(True))
            cURL.Append("&sbl=1")
            If chkPB.Checked = True Then cURL.Append("&pbl=1")
            If optBrowser.Checked = True Then
                Launch(cURL.ToString)
            Else
                If optClipboard.Checked = True Then
                    Clipboard.SetText(cURL.ToString)
                Else
                    Launch(cURL.ToString)
                    Clipboard.SetText(cURL.ToString)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens one link in the browser chosen in cboBrowser. Index 0 hands the link to the shell's
    ''' default handler. Indexes 1 to 4 start a specific browser from its saved path, or by bare
    ''' program name when that setting is blank. Any other index opens nothing.
    ''' </summary>
    Private Sub Launch(ByVal URLLink As String)
        Try
            Select Case cboBrowser.SelectedIndex
                Case 0
                    Process.Start(URLLink)
                Case 1
                    If My.Settings.ChromeExe.Trim > "" Then
                        Process.Start(My.Settings.ChromeExe, URLLink)
                    Else
                        Process.Start("chrome.exe", URLLink)
                    End If
                Case 2
                    If My.Settings.FireFoxExe.Trim > "" Then
                        Process.Start(My.Settings.FireFoxExe, URLLink)
                    Else
                        Process.Start("firefox.exe", URLLink)
                    End If
                Case 3
                    If My.Settings.IEExe.Trim > "" Then
                        Process.Start(My.Settings.IEExe, URLLink)
                    Else
                        Process.Start("iexplore.exe", URLLink)
                    End If
                Case 4
                    If My.Settings.OperaExe.Trim > "" Then
                        Process.Start(My.Settings.OperaExe, URLLink)
                    Else
                        Process.Start("opera.exe", URLLink)
                    End If
            End Select
        Catch ex As Exception
            ' Any failure to start the chosen browser, such as a missing program, falls back to
            ' the default handler; a failure here is not caught in this method.
            Process.Start(URLLink) ' this should launch the default browser.
        End Try

    End Sub

    ''' <summary>
    ''' ShortVer picks st/et over starttime/endtime, and FirstItem leaves out the leading "&amp;"
    ''' when the caller's base already ends with one. Dates go out as yyyy-MM-dd, and in both
    ''' branches the end date sent is one day after the last day meant to be covered.
    ''' </summary>
    Private Function BuildDateString(ByVal ShortVer As Boolean, ByVal FirstItem As Boolean) As String
        Dim strbld As New System.Text.StringBuilder("")
        Dim strStartDate As String
        Dim strEndDate As String
        Dim dtStart As Date
        Dim dtEnd As Date

        strStartDate = ""
        strEndDate = ""
        If ShortVer = False Then
            strStartDate = "starttime"
            strEndDate = "endtime"
        Else
            strStartDate = "st"
            strEndDate = "et"
        End If
        ' With all dates checked, 1970-01-01 to the day after today (UTC) is sent and the pickers are ignored.
        If chkAllDates.Checked = True Then
            ' Using tomorrow's UTC date as the end puts events from the current UTC day inside the
            ' range.
            If FirstItem = False Then strbld.Append("&")
            strbld.Append(strStartDate & "=1970-01-01&" & strEndDate & "=" & Date.UtcNow.AddDays(1).ToString("yyyy-MM-dd"))
        Else
            ' The later of the two picker days gets one day added so that whole day is included.
            ' Inverted pickers are swapped rather than rejected. Example: start day D and end day
            ' D+7 give st=D and et=D+8.
            If DateValue(dtpStart.Value) > DateValue(dtpEnd.Value) Then
                dtStart = dtpEnd.Value
                dtEnd = dtpStart.Value.AddDays(1)
            Else
                ' Passing through ToString and DateValue keeps only the date part; the yyyy-MM-dd
                ' format drops any time of day either way.
                dtStart = DateValue(dtpStart.Value.ToString)
                dtEnd = DateValue(dtpEnd.Value.AddDays(1).ToString)
            End If
            If FirstItem = False Then strbld.Append("&")
            strbld.Append(strStartDate & "=" & dtStart.ToString("yyyy-MM-dd") & "&" & strEndDate & "=" & dtEnd.ToString("yyyy-MM-dd"))
        End If
        BuildDateString = strbld.ToString

    End Function

    ''' <summary>
    ''' Returns "&amp;orderby=" (long) or "&amp;ob=" (short), followed by time-desc for priority
    ''' index 0 or mag-desc for index 1. Any other index gives an empty string, so no ordering
    ''' parameter is sent.
    ''' </summary>
    Private Function BuildPriorityString(ByVal ShortVer As Boolean) As String
        'priority
        'Default option is recent first
        'orderby - time-desc or mag-desc
        'examples - 'http://www.iris.edu/data/ieb_tables.phtml?caller=qvs&starttime=1970-01-01&endtime=2025-01-01&orderby=time-desc&minmag=-1&maxmag=10&minlon=-180&maxlon=180&minlat=-90&maxlat=90&mindepth=0&maxdepth=900&orderby=time-desc&limit=10'
        Dim strbld As New System.Text.StringBuilder("")

        If ShortVer = False Then
            Select Case cboPriority.SelectedIndex
                Case 0
                    strbld.Append("&orderby=time-desc")
                Case 1
                    strbld.Append("&orderby=mag-desc")
            End Select
        Else
            Select Case cboPriority.SelectedIndex
                Case 0
                    strbld.Append("&ob=time-desc")
                Case 1
                    strbld.Append("&ob=mag-desc")
            End Select
        End If

        Return strbld.ToString

    End Function

    ''' <summary>
    ''' Builds the four bounding-box parameters with long (minlat...) or short (nla, xla, nlo, xlo)
    ''' names, in the order max lat, min lat, max lon, min lon. It also rewrites the textboxes:
    ''' blanks get defaults, inverted latitudes are swapped and out-of-range values are clamped, so
    ''' the boxes show what was sent. Declared without As, it returns an Object holding a String.
    ''' </summary>
    Private Function BuildLatLonString(ByVal ShortVer As Boolean)
        'Lat lon limits
        'Default is "look at them all" 
        ' Use Format(x,"0.0000") to restrict format to four decimal places
        ' Negative locations should start with -
        Dim strLatMin As String
        Dim strLatMax As String
        Dim strLonMin As String
        Dim strLonMax As String
        Dim strbld As New System.Text.StringBuilder("")

        strLatMin = ""
        strLatMax = ""
        strLonMin = ""
        strLonMax = ""
        Dim strTemp As String = ""
        If ShortVer = False Then
            strLatMin = "minlat"
            strLatMax = "maxlat"
            strLonMin = "minlon"
            strLonMax = "maxlon"
        Else
            strLatMin = "nla"
            strLatMax = "xla"
            strLonMin = "nlo"
            strLonMax = "xlo"
        End If

        ' Blank boxes stand for the whole globe, latitude ±88.92 and longitude ±179.9999.
        If txtLatMin.Text.Trim = "" Then txtLatMin.Text = "-88.92"
        If txtLatMax.Text.Trim = "" Then txtLatMax.Text = "88.92"
        If txtLonMin.Text.Trim = "" Then txtLonMin.Text = "-179.9999"
        If txtLonMax.Text.Trim = "" Then txtLonMax.Text = "179.9999"

        ' Only the latitude pair is swapped when inverted; for example min 40 and max 10 become
        ' min 10 and max 40. Longitude bounds keep their order.
        If Val(txtLatMin.Text) > Val(txtLatMax.Text) Then
            strTemp = txtLatMax.Text
            txtLatMax.Text = txtLatMin.Text
            txtLatMin.Text = strTemp
        End If
        ' Latitudes beyond ±88.92 are pulled back to that limit. Longitudes beyond ±180 become
        ' ±179.9999, while values between 179.9999 and 180 pass unchanged.
        If Val(txtLatMin.Text) < -88.92 Then txtLatMin.Text = "-88.92"
        If Val(txtLatMax.Text) > 88.92 Then txtLatMax.Text = "88.92"

        If Val(txtLonMin.Text) < -180 Then txtLonMin.Text = "-179.9999"
        If Val(txtLonMax.Text) > 180 Then txtLonMax.Text = "179.9999"

        ' Val reads the leading number, ignores trailing text and gives 0 for non-numeric input.
        ' ToString rounds to four places with a decimal point whatever the locale, so 12.34567
        ' becomes 12.3457, and StripBackZeros then trims the zeros.
        strbld.Append("&" & strLatMax & "=" & StripBackZeros(Val(txtLatMax.Text).ToString("0.0000", CultureInfo.InvariantCulture)))
        strbld.Append("&" & strLatMin & "=" & StripBackZeros(Val(txtLatMin.Text).ToString("0.0000", CultureInfo.InvariantCulture)))
        strbld.Append("&" & strLonMax & "=" & StripBackZeros(Val(txtLonMax.Text).ToString("0.0000", CultureInfo.InvariantCulture)))
        strbld.Append("&" & strLonMin & "=" & StripBackZeros(Val(txtLonMin.Text).ToString("0.0000", CultureInfo.InvariantCulture)))

        Return strbld.ToString

    End Function

    ''' <summary>
    ''' Trims trailing zeros from a number formatted with four decimals. The first pass always drops
    ''' one zero. Later passes drop another only while the digit before the last is also a zero;
    ''' then the final zero is dropped and the loop stops. For example "10.5000" becomes "10.500",
    ''' then "10.50", then "10.5", and "12.3400" ends as "12.34". Text without a decimal point is
    ''' returned unchanged.
    ''' </summary>
    Private Function StripBackZeros(ByVal TextIn As String) As String
        Dim strTemp As String = TextIn
        Dim bDecimal As Boolean = True

        If TextIn.Contains(".") = True Then
            ' The loop stops at once when the last character is not "0", so "-179.9999" is
            ' returned as is.
            Do While strTemp.Substring(strTemp.Length - 1, 1) = "0"
                If bDecimal = True Then
                    strTemp = strTemp.Substring(0, strTemp.Length - 1)
                    bDecimal = False
                    Continue Do
                End If
                If strTemp.Substring(strTemp.Length - 2, 1) = "0" Then
                    strTemp = strTemp.Substring(0, strTemp.Length - 1)
                Else
                    If strTemp.Substring(strTemp.Length - 1, 1) = "0" Then
                        strTemp = strTemp.Substring(0, strTemp.Length - 1)
                    End If
                    Exit Do
                End If
            Loop
        End If
        StripBackZeros = strTemp

    End Function

    ''' <summary>
    ''' Returns the min and max magnitude from the two numeric up-downs, with long (minmag, maxmag)
    ''' or short (nma, xma) names; BuildURL calls it only when chkAllMags is unchecked. Invariant
    ''' culture keeps a point as the decimal separator, so -1.5 is never written as -1,5.
    ''' </summary>
    Private Function BuildMagnitudeString(ByVal ShortVer As Boolean) As String
        '  mag limits
        ' &minmag=-1.5&maxmag=10

        Dim strbld As New System.Text.StringBuilder("")

        If ShortVer = False Then
            strbld.Append("&minmag=")
            strbld.Append(nudMagMin.Value.ToString(CultureInfo.InvariantCulture))
            strbld.Append("&maxmag=")
            strbld.Append(nudMagMax.Value.ToString(CultureInfo.InvariantCulture))
        Else
            strbld.Append("&nma=")
            strbld.Append(nudMagMin.Value.ToString(CultureInfo.InvariantCulture))
            strbld.Append("&xma=")
            strbld.Append(nudMagMax.Value.ToString(CultureInfo.InvariantCulture))
        End If

        Return strbld.ToString

    End Function

    ''' <summary>
    ''' Returns the min and max depth from the depth up-downs as mindepth/maxdepth or nde/xde, and
    ''' is called only when chkAllDepths is unchecked. The values are passed as they stand, with no
    ''' check that min is below max.
    ''' </summary>
    Private Function BuildDepthString(ByVal ShortVer As Boolean) As String
        'depth
        '&mindepth=0&maxdepth=900
        Dim strbld As New System.Text.StringBuilder("")

        If ShortVer = False Then
            strbld.Append("&mindepth=")
            strbld.Append(nudMinDepth.Value.ToString)
            strbld.Append("&maxdepth=")
            strbld.Append(nudMaxDepth.Value.ToString)
        Else
            strbld.Append("&nde=")
            strbld.Append(nudMinDepth.Value.ToString)
            strbld.Append("&xde=")
            strbld.Append(nudMaxDepth.Value.ToString)
        End If

        Return strbld.ToString

    End Function

    Private Sub CheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSendAll.CheckedChanged
        ' m_bLoading stops the three target handlers from clearing chkSendAll and re-entering this
        ' handler mid-update, and stops this handler when a target handler clears chkSendAll.
        If m_bLoading = True Then Exit Sub
        m_bLoading = True
        ' Checking send-all turns all three targets on; clearing it leaves only the map, so at
        ' least one target stays selected.
        If chkSendAll.Checked = True Then
            chkSend2HTML.Checked = True
            chkSend2Map.Checked = True
            chkSendTo3DV.Checked = True
        Else
            chkSend2HTML.Checked = False
            chkSend2Map.Checked = True
            chkSendTo3DV.Checked = False
        End If
        m_bLoading = False

    End Sub

    ''' <summary>
    ''' Any direct change to one target clears send-all, so that box no longer shows as on after the
    ''' user edits a target.
    ''' </summary>
    Private Sub chkSend2HTML_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSend2HTML.CheckedChanged
        If m_bLoading = True Then Exit Sub
        ' The flag keeps CheckAll_CheckedChanged from resetting the targets to map only, so
        ' changing one target while send-all is on leaves the others as they are.
        m_bLoading = True
        chkSendAll.Checked = False
        m_bLoading = False
    End Sub

    ''' <summary>
    ''' Same handling as chkSend2HTML_CheckedChanged, for the map target.
    ''' </summary>
    Private Sub chkSend2Map_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSend2Map.CheckedChanged
        If m_bLoading = True Then Exit Sub
        m_bLoading = True
        chkSendAll.Checked = False
        m_bLoading = False
    End Sub

    ''' <summary>
    ''' Same handling as chkSend2HTML_CheckedChanged, for the 3D viewer target.
    ''' </summary>
    Private Sub chkSendTo3DV_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSendTo3DV.CheckedChanged
        If m_bLoading = True Then Exit Sub
        m_bLoading = True
        chkSendAll.Checked = False
        m_bLoading = False
    End Sub

    ''' <summary>
    ''' Saves state only when the user or an owner form closes the window. The save-settings choice
    ''' itself is written to settings.txt, overwritten each time and kept outside My.Settings. That
    ''' way, turning saving off persists even though My.Settings is then not saved, and Load reads
    ''' the choice back.
    ''' </summary>
    Private Sub IEBUrlBuilder_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim objWriteFile As System.IO.StreamWriter

        Try
            objWriteFile = Nothing
            ' Other close reasons, such as a system shutdown, skip both the saving and the upgrade
            ' launch.
            If e.CloseReason = Windows.Forms.CloseReason.UserClosing Or e.CloseReason = Windows.Forms.CloseReason.FormOwnerClosing Then
                objWriteFile = New System.IO.StreamWriter(cAPPF.ApplicationFolderPath & "\settings.txt", False)
                objWriteFile.WriteLine(chkSaveSettings.Checked.ToString)
                objWriteFile.Close()

                ' The date pickers, the caption, the title boxes and the latitude/longitude boxes
                ' are not among the saved values.
                If chkSaveSettings.Checked = True Then
                    'write settings to file on close
                    My.Settings.AllDates = chkAllDates.Checked
                    My.Settings.AllDepths = chkAllDepths.Checked
                    My.Settings.AllMags = chkAllMags.Checked
                    My.Settings.DisplayPriority = cboPriority.SelectedIndex
                    My.Settings.HTMLList = chkSend2HTML.Checked
                    My.Settings.MapView = chkSend2Map.Checked
                    My.Settings.MaxDepth = nudMaxDepth.Value
                    My.Settings.MaxMag = nudMagMax.Value
                    My.Settings.MinDepth = nudMinDepth.Value
                    My.Settings.MinMag = nudMagMin.Value
                    My.Settings.NumEvents = cboNumEvents.SelectedIndex
                    My.Settings.ShowPlates = chkPB.Checked
                    My.Settings.ThreeDViewer = chkSendTo3DV.Checked
                    My.Settings.BrowserValue = cboBrowser.SelectedIndex
                    My.Settings.SliderValue = trbarSpread.Value
                    My.Settings.MapType = cboMapType.SelectedIndex
                    My.Settings.Save()
                End If

                ' When m_strUpgradeFile names a file, it is started after settings are written; a
                ' failure to start it shows its own message and does not reach the outer handler.
                If m_strUpgradeFile.Trim > "" Then
                    Try
                        Process.Start(m_strUpgradeFile)
                    Catch ex As Exception
                        MessageBox.Show("Failed to launch the upgrade. [" & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If

            End If
        Catch ex As Exception
            ' Any failure writing settings.txt or saving My.Settings ends up here, and the form
            ' still closes.
            MessageBox.Show("Due to an errror settings were nor saved. [" & ex.Message & "]", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Saved indexes and numbers must still fit the controls' lists and ranges, because
    ''' ComboBox.SelectedIndex and NumericUpDown.Value throw on out-of-range values.
    ''' </summary>
    Private Sub IEBUrlBuilder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objReadFile As System.IO.StreamReader = Nothing
        Dim strLine() As String

        lblVer.Text = My.Application.Info.Version.ToString
        chkAllDates.Checked = My.Settings.AllDates
        chkAllDepths.Checked = My.Settings.AllDepths
        chkAllMags.Checked = My.Settings.AllMags
        cboPriority.SelectedIndex = My.Settings.DisplayPriority
        chkSend2HTML.Checked = My.Settings.HTMLList
        chkSend2Map.Checked = My.Settings.MapView
        nudMaxDepth.Value = My.Settings.MaxDepth
        nudMagMax.Value = My.Settings.MaxMag
        nudMinDepth.Value = My.Settings.MinDepth
        nudMagMin.Value = My.Settings.MinMag
        cboNumEvents.SelectedIndex = My.Settings.NumEvents
        chkPB.Checked = My.Settings.ShowPlates
        chkSendTo3DV.Checked = My.Settings.ThreeDViewer

        ' Dates are not restored, so the pickers always open on a seven-day window that ends on
        ' today's date in UTC, whatever the local time zone.
        dtpEnd.Value = Date.UtcNow.Date
        dtpStart.Value = dtpEnd.Value.AddDays(-7)

        cboBrowser.SelectedIndex = My.Settings.BrowserValue
        trbarSpread.Value = My.Settings.SliderValue
        cboMapType.SelectedIndex = My.Settings.MapType

        ' settings.txt holds one line written by Boolean.ToString and read back with CBool.
        ' Without the file, saving defaults to on.
        If My.Computer.FileSystem.FileExists(cAPPF.ApplicationFolderPath & "\settings.txt") = True Then
            objReadFile = New System.IO.StreamReader(cAPPF.ApplicationFolderPath & "\settings.txt")
            chkSaveSettings.Checked = CBool(objReadFile.ReadLine)
            objReadFile.Close()
        Else
            chkSaveSettings.Checked = True
        End If

        ' The shape file is built when it is missing or when the RebuildShapes setting asks for
        ' it. The flag is cleared and saved before rebuilding, so later loads do not rebuild again
        ' even if this rebuild fails.
        m_strAreaShapeFile = cAPPF.ApplicationFolderPath & "\AreaShapes.txt"
        If My.Computer.FileSystem.FileExists(m_strAreaShapeFile) = False OrElse My.Settings.RebuildShapes = True Then
            If My.Settings.RebuildShapes = True AndAlso My.Computer.FileSystem.FileExists(m_strAreaShapeFile) = True Then
                My.Computer.FileSystem.DeleteFile(m_strAreaShapeFile)
            End If
            My.Settings.RebuildShapes = False
            My.Settings.Save()
            RebuildAreaShapes(New T4N)
        End If
        ' Every line not starting with "#" needs at least six comma-separated fields; shorter
        ' lines, blank ones included, are skipped. The name field therefore cannot contain a
        ' comma, and non-numeric fields read as 0.
        objReadFile = New System.IO.StreamReader(m_strAreaShapeFile)
        Do While objReadFile.EndOfStream = False
            strLine = objReadFile.ReadLine.Split(","c)
            If strLine(0).StartsWith("#") = False AndAlso strLine.Length >= 6 Then
                cboAreaShapes.Items.Add(New T4N(strLine(0), CDec(Val(strLine(1))), CDec(Val(strLine(2))), CDec(Val(strLine(3))), CDec(Val(strLine(4))), CInt(Val(strLine(5)))))
            End If
        Loop
        objReadFile.Close()
        ' The first shape is selected when any were read.
        If cboAreaShapes.Items.Count > 0 Then cboAreaShapes.SelectedIndex = 0
        ' From here on the target and send-all checkbox handlers respond to user changes.
        m_bLoading = False
        tmrUpdate.Enabled = True ' I don't know why when setting this in design view it doesn't stick.

    End Sub

End Class
