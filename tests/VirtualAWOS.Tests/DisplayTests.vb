''' <summary>
''' The decoded display: reports go through frmAWOS.ApplyMetar on an EHAM display, whose
''' runway slots are 18R (left) and 27 (right), elevation -11 ft.
''' </summary>
Public Class DisplayTests

    ''' <summary>
    ''' A baseline report that other tests vary with Replace, so the groups "24010KT", "15/10" and
    ''' "011225Z" must stay in it exactly as written.
    ''' </summary>
    Private Const PLAIN As String = "EHAM 011225Z 24010KT 9999 FEW030 15/10 Q1013"

    ''' <summary>
    ''' NewDataFolder and UseMetarFile(PLAIN) run before OpenDisplay, so every test starts the EHAM
    ''' display from the baseline report.
    ''' </summary>
    Private Function OpenEHAM() As frmAWOS
        NewDataFolder()
        UseMetarFile(PLAIN)
        Return OpenDisplay("EHAM")
    End Function

    Private Function Wind(ByVal frm As frmAWOS) As DigitalDisplay
        ' Reads the private "dd" field as an array of DigitalDisplay and returns index 1, the wind
        ' dial that these tests assert on.
        Return CType(GetPrivate(frm, "dd"), DigitalDisplay())(1)
    End Function

    <Fact>
    Public Sub FullReportFillsEveryLabel()
        Dim frm As frmAWOS = OpenEHAM()
        ' The report has a gust, a variable sector, visibility below 9999, two RVR groups with U,
        ' V and D tendencies, weather, three cloud layers (one with CB) and QNH 998.
        ShowMetar(frm, "EHAM 011225Z 24015G30KT 200V280 1200 R18R/1000U R27/0600V1200D -SHRA BR FEW008 SCT015CB BKN030 18/14 Q0998 NOSIG")
        Dim dd As DigitalDisplay = Wind(frm)
        ' The direction keeps its leading zero ("240"), while the speed and gust are shown as
        ' plain numbers ("15", "30").
        Assert.Equal({"240", "15", "30", "200", "280"}, {dd.Direction, dd.Speed, dd.Gust, dd.VRBDirectionFrom, dd.VRBDirectionTo})
        Assert.Equal("1200", frm.lblVIS.Text)
        Assert.Equal("mt", frm.lblVISum.Text)
        ' R18R goes to the left slot because 18R is that slot's runway, and the U tendency is
        ' written out as "INCR".
        Assert.Equal("1000 INCR", frm.lblRVRLeft.Text)
        Assert.Equal("Meter", frm.lblRVRleftUnit.Text)
        ' R27/0600V1200D loses its leading zero, V becomes "VRB" and D becomes "DECR", all on the
        ' right slot.
        Assert.Equal("600 VRB 1200 DECR", frm.lblRVRright.Text)
        ' -SHRA BR: light shower of rain, mist.
        Assert.Equal("- SH RA BR  => - shower of rain mist", frm.lblPhenoms.Text)
        ' Heights are the three-digit group times 100 (008 gives 800, 015 gives 1500), and CB
        ' follows the cover type after two spaces.
        Assert.Equal({"FEW", "800", "SCT  CB", "1500", "BKN", "3000"},
                     {frm.lblCloudType1.Text, frm.lblCloudFt1.Text, frm.lblCloudType2.Text, frm.lblCloudFt2.Text, frm.lblCloudType3.Text, frm.lblCloudFt3.Text})
        ' 18 C = 64.4 F, 14 C = 57.2 F; 998 hPa = 29.47 inHg.
        Assert.Equal({"+18 ", "+64 ", "+14 ", "+57 "}, {frm.lblTempC.Text, frm.lblTempF.Text, frm.lblDewpointC.Text, frm.lblDewPointF.Text})
        Assert.Equal("998", frm.lblQNH.Text)
        Assert.Equal("29.47", frm.lblQNHinches.Text)
        CloseDisplay(frm)
    End Sub

    <Fact>
    Public Sub VariableCalmAndSlashedWind()
        Dim frm As frmAWOS = OpenEHAM()
        Dim dd As DigitalDisplay = Wind(frm)
        ShowMetar(frm, "EHAM 011225Z VRB03KT 9999 FEW030 15/10 Q1013")
        ' VRB03KT keeps "VRB" as the direction, shows the speed without a leading zero, and leaves
        ' the gust empty when there is no G group.
        Assert.Equal({"VRB", "3", ""}, {dd.Direction, dd.Speed, dd.Gust})
        For Each sWind As String In {"00000KT", "/////KT"}
            ' The baseline is shown before each variant, so each pass checks the change away from
            ' a 240/10 wind; both calm and slashed wind end at "000"/"00" without setting the
            ' error flag.
            ShowMetar(frm, PLAIN)
            ShowMetar(frm, PLAIN.Replace("24010KT", sWind))
            Assert.Equal({"000", "00"}, {dd.Direction, dd.Speed})
            Assert.False(dd.DisplayError, sWind)
        Next
        CloseDisplay(frm)
    End Sub

    <Fact>
    Public Sub SlashedPressureAndTemperatureAreNotShown()
        Dim frm As frmAWOS = OpenEHAM()
        ShowMetar(frm, "EHAM 011225Z 24010KT 9999 FEW030 15/10 Q////")
        ' Q//// blanks both pressure labels, but the temperature group is still decoded, so one
        ' unreadable group does not void the others.
        Assert.Equal("....", frm.lblQNH.Text)
        Assert.Equal("....", frm.lblQNHinches.Text)
        Assert.Equal("+15 ", frm.lblTempC.Text)
        For Each sTemp As String In {"/////", "XX/XX"}
            ShowMetar(frm, PLAIN.Replace("15/10", sTemp))
            ' A slashed or lettered temperature group blanks Celsius, Fahrenheit, dew point and
            ' density altitude, while QNH 1013 is still shown.
            Assert.Equal({"....", "....", "....", "....", "1013"}, {frm.lblTempC.Text, frm.lblTempF.Text, frm.lblDewpointC.Text, frm.lblDensity.Text, frm.lblQNH.Text})
        Next
        ' Temperature known, dew point not: no dew point and no density altitude.
        ShowMetar(frm, PLAIN.Replace("15/10", "17/XX"))
        ' 17 C is 62.6 F and shows as "+63 ", so Fahrenheit is rounded to the nearest degree
        ' rather than cut off.
        Assert.Equal({"+17 ", "+63 ", "....", "....", "...."}, {frm.lblTempC.Text, frm.lblTempF.Text, frm.lblDewpointC.Text, frm.lblDewPointF.Text, frm.lblDensity.Text})
        CloseDisplay(frm)
    End Sub

    <Fact>
    Public Sub NilAndUndecodableReportShowErrorState()
        Dim frm As frmAWOS = OpenEHAM()
        Dim dd As DigitalDisplay = Wind(frm)
        ' A NIL report shows its text in lblRMK, sets the dial's error flag and turns the METAR
        ' label red.
        ShowMetar(frm, "EHAM NIL")
        Assert.Equal("METAR not available !", frm.lblRMK.Text)
        Assert.True(dd.DisplayError)
        Assert.Equal(Drawing.Color.Red.ToArgb, frm.lblMetar.BackColor.ToArgb)

        ' A readable report after that clears both the error flag and the red background.
        ShowMetar(frm, PLAIN)
        Assert.False(dd.DisplayError)
        Assert.NotEqual(Drawing.Color.Red.ToArgb, frm.lblMetar.BackColor.ToArgb)

        Dim sBad As String = "EHAM 011225Z 24010KT 9999 FEWXYZ 15/10 Q1013"
        ' The expected text comes from the decoder itself, run on the same report with "METAR " in
        ' front, so the test follows whatever message the library raises for FEWXYZ.
        Dim ex As Exception = Record.Exception(Function() New ENG.WMOCodes.Decoders.MetarDecoder().Decode("METAR " & sBad))
        ShowMetar(frm, sBad)
        Assert.Equal(ex.Message, frm.lblRMK.Text)
        Assert.True(dd.DisplayError)
        ' An undecodable report also switches the dial off and blanks QNH, so no values from the
        ' last good report are left on screen.
        Assert.False(dd.Active)
        Assert.Equal(Drawing.Color.Red.ToArgb, frm.lblMetar.BackColor.ToArgb)
        Assert.Equal("....", frm.lblQNH.Text)
        CloseDisplay(frm)
    End Sub

    <Fact>
    Public Sub UnlimitedVisibilityAndCavok()
        Dim frm As frmAWOS = OpenEHAM()
        ShowMetar(frm, PLAIN)
        ' With 9999 the value and unit labels read "> 10 Km" together, and with no weather group
        ' lblPhenoms stays empty.
        Assert.Equal("> 10 Km", frm.lblVIS.Text & frm.lblVISum.Text)
        Assert.Equal("", frm.lblPhenoms.Text)
        ShowMetar(frm, "EHAM 011225Z 24010KT CAVOK 15/10 Q1013")
        ' CAVOK gives ">10 Km" with no space, unlike 9999, and CAVOK is listed among the
        ' phenomena.
        Assert.Equal(">10 Km", frm.lblVIS.Text & frm.lblVISum.Text)
        Assert.Contains("CAVOK", frm.lblPhenoms.Text)
        CloseDisplay(frm)
    End Sub

    <Fact>
    Public Sub GustTooltipInKnots()
        Dim frm As frmAWOS = OpenEHAM()
        Dim dd As DigitalDisplay = Wind(frm)
        ' Each tooltip line is the value, a tab, a space and the unit, with every converted speed
        ' rounded to a whole number, and the dial's own unit stays Kt.
        ShowMetar(frm, PLAIN.Replace("24010KT", "24015G30KT"))
        ' 30 kt = 55.6 km/h = 34.5 mph = 15.4 m/s.
        Dim sTip As String = frm.ToolTip1.GetToolTip(dd)
        Assert.Contains("Gust: " & vbCrLf & "30" & vbTab & " Kt" & vbCrLf & "56" & vbTab & " Km/h" & vbCrLf & "35" & vbTab & " Mph" & vbCrLf & "15" & vbTab & " m/s", sTip)
        Assert.Equal("Kt", dd.SpeedMeasure)
        CloseDisplay(frm)
    End Sub

    ' Paints the dial into a bitmap on another thread, so that a paint that never ends fails.
    Private Function PaintDial(ByVal dd As DigitalDisplay) As Drawing.Bitmap
        ' The bitmap takes the dial's size, and the Graphics is created and disposed inside the
        ' task, so a paint that never returns blocks only that task.
        Dim bmp As New Drawing.Bitmap(dd.Width, dd.Height)
        Dim t As Threading.Tasks.Task = Threading.Tasks.Task.Run(Sub()
                                                                     Using g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp)
                                                                         dd.DrawDisplay(g)
                                                                     End Using
                                                                 End Sub)
        ' Wait(5000) returns False if DrawDisplay has not returned within 5 seconds; the task is
        ' not stopped.
        Assert.True(t.Wait(5000), "the paint does not end")
        Return bmp
    End Function

    <Fact>
    Public Sub DialPaintsSectorsAtNorthAndNoRunwayWinds()
        ' The dial is built on its own, without a form, and is active with wind 020 at 10 kt.
        Dim dd As New DigitalDisplay(200, 200) With {.Active = True, .Direction = "020", .Speed = "10"}
        ' A sector bound from 000 to 009 lies in segment 36, as a direction does.
        For Each aSector() As String In {({"000", "040"}), ({"350", "005"})}
            dd.VRBDirectionFrom = aSector(0) : dd.VRBDirectionTo = aSector(1)
            PaintDial(dd).Dispose()
        Next
        ' With no runway (-1) the bottom corners, where head and cross wind show, stay empty.
        dd.VRBDirectionFrom = "" : dd.VRBDirectionTo = ""
        Using bmp As Drawing.Bitmap = PaintDial(dd)
            For Each x As Integer In {5, 15, 185, 195}
                ' A new Bitmap starts fully transparent, so alpha 0 at these four points means
                ' nothing was drawn in either bottom corner.
                Assert.Equal(0, CInt(bmp.GetPixel(x, 190).A))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SunriseAndSunsetAtSchiphol()
        ' Sunrise and sunset in UTC at EHAM on the 1st of each month.
        Dim aSun() As String = {"07:51 15:38", "07:23 16:27", "06:28 17:20", "05:17 18:14", "04:11 19:06", "03:26 19:52",
                                "03:23 20:06", "04:01 19:33", "04:51 18:30", "05:41 17:19", "06:36 16:12", "07:27 15:32"}
        Dim frm As frmAWOS = OpenEHAM()
        ShowMetar(frm, PLAIN.Replace("011225Z", "010000Z"))
        ' Day 01 at 0000Z is this month's 1st, unless that is still ahead in UTC.
        Dim dDay As Date = DateSerial(Now.Year, Now.Month, 1)
        If dDay > Now.ToUniversalTime Then dDay = dDay.AddMonths(-1)
        ' The label must match this exact pattern, with the two times given as hours and minutes
        ' in UTC.
        Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(frm.lblOther.Text, "^Sun Rise/Set: (\d\d):(\d\d)UTC - (\d\d):(\d\d)UTC$")
        Assert.True(m.Success, frm.lblOther.Text)
        ' The table is indexed by the month of the report's day, minus one.
        Dim aWant() As String = aSun(dDay.Month - 1).Split(" "c)
        For i As Integer = 0 To 1
            ' Both times become minutes from midnight: 07:51 is 471, so a shown time from 467 to
            ' 475 passes.
            Dim nShown As Integer = CInt(m.Groups(2 * i + 1).Value) * 60 + CInt(m.Groups(2 * i + 2).Value)
            Dim nWant As Integer = CInt(aWant(i).Substring(0, 2)) * 60 + CInt(aWant(i).Substring(3))
            Assert.InRange(nShown, nWant - 4, nWant + 4)
        Next
        CloseDisplay(frm)
    End Sub

    <Fact>
    Public Sub DensityAltitudeOfAWarmHumidDay()
        Dim frm As frmAWOS = OpenEHAM()
        ' 30 C, dew point 20 C, QNH 1013 at -11 ft: density altitude about 2,040 ft.
        ShowMetar(frm, PLAIN.Replace("15/10", "30/20"))
        ' About 2,040 ft is shown as "2000", so the label carries a rounded figure, not the raw
        ' result.
        Assert.Equal("2000", frm.lblDensity.Text)
        CloseDisplay(frm)
    End Sub
End Class
