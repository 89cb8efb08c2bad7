''' <summary>
''' The Epicentre Input and Lat/Lon Box Input tabs, through typing and focus changes, and the
''' filter boxes that decide which parts go into the links.
''' </summary>
Public Class CoordinateTests

    ''' <summary>
    ''' Output goes to the clipboard, so links can be read back without a browser.
    ''' </summary>
    Private Function StartSendingFromTab(index As Integer) As Form1
        Dim f = StartOnTab(index)
        f.optClipboard.Checked = True
        Return f
    End Function

    ''' <summary>Enters the box, types, and leaves it for the spread control.</summary>
    Private Sub Type(f As Form1, box As TextBox, text As String)
        ' Moving focus from the box to txtMapCaption runs its leave handling, where the text is
        ' parsed and the bounds set; Pump lets the focus events run.
        box.Focus()
        box.Text = text
        f.txtMapCaption.Focus()
        Pump(50)
    End Sub

    ''' <summary>
    ''' Degrees, minutes and seconds add up with S and W negating: "10 30 36" is 10 + 30/60 +
    ''' 36/3600 = 10.51, shown with four decimals; "-45 30" negates the whole value, -45.5 and not
    ''' -44.5; a second value after a comma or semicolon goes to longitude.
    ''' </summary>
    <Theory>
    <InlineData("45.5", "45.5", "", "44.5")>
    <InlineData("45 S", "-45", "", "-46")>
    <InlineData("12 45", "12.7500", "", "11.75")>
    <InlineData("12 30 S", "-12.5000", "", "-13.5")>
    <InlineData("10 30 36", "10.5100", "", "9.51")>
    <InlineData("45 30 36 W", "-45.5100", "", "-46.51")>
    <InlineData("45.5S, 20 15 E", "-45.5", "20.2500", "-46.5")>
    <InlineData("-5;170", "-5", "170", "-6")>
    <InlineData("-45 30", "-45.5000", "", "-46.5")>
    <InlineData("45°30'S", "-45.5000", "", "-46.5")>
    Public Sub TypedLatitudeIsParsedAndGivesTheBounds(typed As String, lat As String, lon As String, latMin As String)
        Dim f = StartSendingFromTab(1)
        Type(f, f.txtLatitude, typed)
        Assert.Equal({lat, lon}, {f.txtLatitude.Text, f.txtLongitude.Text})
        ' With the default spread of 1 the bounds are one degree either side, for example 12.75
        ' gives 11.75 and 13.75; longitude bounds stay empty when no longitude was typed.
        Assert.Equal({latMin, CStr(Val(lat) + 1), If(lon = "", "", CStr(Val(lon) - 1)), If(lon = "", "", CStr(Val(lon) + 1))}, Bounds(f))
        Close(f)
    End Sub

    <Fact>
    Public Sub SpreadClampsLatitudeWrapsLongitudeAndWarns()
        Dim f = StartSendingFromTab(1)
        ' Spread 5 at latitude 86 gives 81 and a maximum clamped to 88.92 instead of 91; longitude
        ' 178 gives 173 and 183, which wraps to -177, and the warning shows.
        f.trbarSpread.Value = 5
        Type(f, f.txtLatitude, "86")
        Type(f, f.txtLongitude, "178 E")
        Assert.Equal({"81", "88.92", "173", "-177"}, Bounds(f))
        Assert.True(f.lblDimsWarning.Visible)
        Type(f, f.txtLongitude, "-178")
        ' Spread 6 at -178 gives -184, wrapped to 176, and -172; the longitude spread box follows
        ' the track bar.
        f.trbarSpread.Value = 6
        Assert.Equal({"80", "88.92", "176", "-172"}, Bounds(f))
        Assert.Equal(6D, f.nudLonSpread.Value)
        ' -10 with spread 6 gives -16 and -4, inside the limits, so the warning hides.
        Type(f, f.txtLatitude, "-10")
        Assert.Equal({"-16", "-4", "176", "-172"}, Bounds(f))
        Assert.False(f.lblDimsWarning.Visible)
        Close(f)
    End Sub

    <Fact>
    Public Sub CommaLocaleStillWritesDecimalPoints()
        ' de-DE writes decimals with a comma, yet the link must still hold "4.5" and "13.75"; the
        ' culture is put back in Finally because later tests run on the same thread, one at a
        ' time.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Dim f = StartSendingFromTab(1)
            Type(f, f.txtLatitude, "12 45")
            f.chkAllMags.Checked = False
            f.nudMagMin.Value = 4.5D
            f.cmdSend.PerformClick()
            Assert.Contains("&minmag=4.5&", Clipboard.GetText())
            Assert.Contains("&maxlat=13.75&minlat=11.75&", Clipboard.GetText())
            Close(f)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub BoxesClampOnLeavingAndAtSend()
        Dim f = StartSendingFromTab(0)
        ' Leaving a box clamps it, -95 to -88.92 and 200 to 180, and shows both limit labels;
        ' typing values in range hides them again.
        Type(f, f.txtLatMin, "-95")
        Type(f, f.txtLonMax, "200")
        Assert.Equal({"-88.92", "", "", "180"}, Bounds(f))
        Assert.True(f.lblLatLimit.Visible AndAlso f.lblLonLimit.Visible)
        Type(f, f.txtLatMin, "10")
        Type(f, f.txtLonMax, "20")
        Assert.False(f.lblLatLimit.Visible OrElse f.lblLonLimit.Visible)

        ' Text is set without focus, so no leave handling runs; Send then swaps the latitudes
        ' because the minimum exceeds the maximum and fills the empty minimum longitude with
        ' -179.9999, and whole numbers go into the link with a trailing point.
        f.txtLatMax.Text = "-10.25"
        f.txtLonMin.Text = ""
        f.txtLonMax.Text = "-200"
        f.cmdSend.PerformClick()
        Assert.Equal({"-10.25", "10", "-179.9999", "-200"}, Bounds(f))
        Assert.Contains("&maxlat=10.&minlat=-10.25&maxlon=-200.&minlon=-179.9999&", Clipboard.GetText())
        Close(f)
    End Sub

    <Fact>
    Public Sub FiltersEnableTheirControlsAndAddTheirParts()
        Dim f = StartSendingFromTab(0)
        ' Unticking each All box enables its two pickers.
        f.chkAllDates.Checked = False
        f.chkAllMags.Checked = False
        f.chkAllDepths.Checked = False
        Assert.True(f.dtpStart.Enabled AndAlso f.dtpEnd.Enabled AndAlso f.nudMagMin.Enabled AndAlso f.nudMagMax.Enabled AndAlso f.nudMinDepth.Enabled AndAlso f.nudMaxDepth.Enabled)
        f.dtpStart.Value = New Date(2024, 3, 1)
        f.dtpEnd.Value = New Date(2024, 3, 8)
        ' The 3D viewer link uses short names; the end day 2024-03-08 is sent as et=2024-03-09,
        ' the day after, with the default magnitudes 4 to 10 and depths 0 to 900.
        f.chkSendTo3DV.Checked = True
        f.cmdSend.PerformClick()
        Assert.Contains("?caller=qvs&st=2024-03-01&et=2024-03-09&nma=4&xma=10&nde=0&xde=900&ob=", Clipboard.GetText())

        ' A start after the end is swapped: 2024-03-08 goes as the start and 2024-03-10 as the
        ' end, sent as 2024-03-11.
        f.dtpStart.Value = New Date(2024, 3, 10)
        f.chkSendTo3DV.Checked = False
        f.cmdSend.PerformClick()
        Assert.Contains("?caller=qvs&starttime=2024-03-08&endtime=2024-03-11&minmag=4&maxmag=10&mindepth=0&maxdepth=900&orderby=", Clipboard.GetText())

        ' A start at noon on the end day raises a question; No sends nothing, so the clipboard
        ' keeps "-" and one dialog was shown.
        f.dtpStart.Value = New Date(2024, 3, 8, 12, 0, 0)
        Clipboard.SetText("-")
        Answer("No")
        f.cmdSend.PerformClick()
        Assert.Equal({"-", "IEB Url Builder"}, {Clipboard.GetText(), Dialogs.Single()})

        ' Ticking the All boxes again disables the pickers, and the link sends 1970-01-01 to
        ' tomorrow in UTC with no magnitude or depth parts.
        f.chkAllDates.Checked = True
        f.chkAllMags.Checked = True
        f.chkAllDepths.Checked = True
        Assert.False(f.dtpStart.Enabled OrElse f.dtpEnd.Enabled OrElse f.nudMagMin.Enabled OrElse f.nudMagMax.Enabled OrElse f.nudMinDepth.Enabled OrElse f.nudMaxDepth.Enabled)
        f.cmdSend.PerformClick()
        Assert.Contains("?caller=qvs&starttime=1970-01-01&endtime=" & Tomorrow() & "&orderby=", Clipboard.GetText())
        Close(f)
    End Sub

End Class
