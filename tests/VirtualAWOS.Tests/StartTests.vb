Imports System.Diagnostics

''' <summary>
''' The program's start, the start form, the command line, the runway buttons and the INI file.
''' </summary>
Public Class StartTests

    Private Function StartProgram(ByVal sArgs As String) As Process
        ' The built program runs under mono from the test output folder, and each run gets its own
        ' new XDG_CONFIG_HOME folder, which is where the marker file is looked for.
        Dim psi As New ProcessStartInfo("mono", "VirtualAWOS.exe " & sArgs)
        psi.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
        psi.UseShellExecute = False
        psi.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(Path.GetTempPath(), "awos-test-" & Guid.NewGuid.ToString("N"))
        Return Process.Start(psi)
    End Function

    <Fact>
    Public Sub ProgramStartsWithStartFormAndEndsOnUnknownAirport()
        Dim p As Process = StartProgram("")
        Try
            Dim sMarker As String = Path.Combine(p.StartInfo.EnvironmentVariables("XDG_CONFIG_HOME"), "VirtualAWOS", "1stTime.dat")
            ' The loop polls for up to 100 times 100 ms, that is 10 seconds, for the first-run
            ' marker.
            For i As Integer = 1 To 100
                If File.Exists(sMarker) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.True(File.Exists(sMarker))
            ' The start form keeps the program running.
            Assert.False(p.WaitForExit(2000))
        Finally
            ' The process is killed in Finally, so a failed assert does not leave it running.
            If Not p.HasExited Then p.Kill()
        End Try

        ' With an unknown airport on the command line, the program must exit by itself within 20
        ' seconds with exit code 0.
        p = StartProgram("ZZZZ /columns:2")
        Assert.True(p.WaitForExit(20000))
        Assert.Equal(0, p.ExitCode)
    End Sub

    <Fact>
    Public Sub StartFormOpensDisplayForChosenAirportAndLayout()
        NewDataFolder()
        UseMetarFile("LIRF 011200Z 22010KT 9999 FEW030 21/12 Q1016")
        Dim frm As New frmStart
        frm.Show()
        WhenDialogShows(Sub(f)
                            Dim dlg As frmRequestAirport = CType(f, frmRequestAirport)
                            dlg.txtName.Text = "LIRF"
                            ' opt2 gives a two-column display, as ColumnsCount confirms below.
                            dlg.opt2.Checked = True
                            dlg.btnOK.PerformClick()
                        End Sub)
        frm.btnOpen.PerformClick()

        Dim awos As frmAWOS = Application.OpenForms.OfType(Of frmAWOS).Single
        ' The start form is disposed once the display opens, and the shared Apt follows the chosen
        ' airport.
        Assert.True(frm.IsDisposed)
        Assert.Equal("LIRF", awos.SelectedAirport)
        Assert.Equal("Rome Fiumicino", awos.AirportName)
        Assert.Equal(2, awos.ColumnsCount)
        Assert.Equal("LIRF", Apt.ICAO)
        CloseDisplay(awos)

        ' An unknown code leaves the start form open.
        frm = New frmStart
        frm.Show()
        WhenDialogShows(Sub(f)
                            CType(f, frmRequestAirport).txtName.Text = "ZZZZ"
                            CType(f, frmRequestAirport).btnOK.PerformClick()
                        End Sub)
        frm.btnOpen.PerformClick()
        Assert.False(frm.IsDisposed)
        ' No display is opened for the unknown code.
        Assert.Empty(Application.OpenForms.OfType(Of frmAWOS))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub CommandLineSetsEachField()
        NewDataFolder()
        ' The lower-case code is stored upper case, each switch sets its own field, and /noborder
        ' is stored as 1.
        Dim frm As frmAWOS = frmStart.CommandLineAWOS({"eddf", "/columns:1", "/theme:2", "/x:10", "/y:20", "/noborder", "/master"})
        Assert.Equal("EDDF", frm.SelectedAirport)
        Assert.Equal("Frankfurt Main", frm.AirportName)
        Assert.StartsWith("25C:364,", frm.AirportData)
        Assert.Equal(1, frm.ColumnsCount)
        Assert.Equal(2, frm.ForceTheme)
        Assert.Equal(10, frm.ForceX)
        Assert.Equal(20, frm.ForceY)
        Assert.Equal(1, frm.ForceNoBorder)
        Assert.Equal(AWOSType.Master, frm.RunType)
        Assert.Equal("EDDF", Apt.ICAO)

        frm = frmStart.CommandLineAWOS({"LOWW", "/client"})
        Assert.Equal(AWOSType.Client, frm.RunType)
        ' With no /columns or /theme switch, the display gets 3 columns and theme -1.
        Assert.Equal(3, frm.ColumnsCount)
        Assert.Equal(-1, frm.ForceTheme)
    End Sub

    <Fact>
    Public Sub CommandLineWithUnknownAirportOpensNothing()
        NewDataFolder()
        ' CommandLineAWOS returns Nothing for an unknown airport instead of a form.
        Assert.Null(frmStart.CommandLineAWOS({"ZZZZ", "/master"}))
    End Sub

    <Fact>
    Public Sub RunwayButtonsCycleThroughRunwaysAndOff()
        NewDataFolder()
        UseMetarFile("ELLX 011200Z 26009KT 9999 BKN035 12/05 Q1017")
        Dim frm As frmAWOS = OpenDisplay("ELLX")
        Dim lblRwy() As myPlusMinusButton = GetPrivate(frm, "lblRwy")
        Dim dd() As DigitalDisplay = GetPrivate(frm, "dd")
        ' press clicks the single button with the given text inside runway label n.
        Dim press = Sub(n As Integer, sText As String) lblRwy(n).Controls.OfType(Of Button).Single(Function(b) b.Text = sText).PerformClick()

        ' The two ends of Findel's only runway: the second display starts off.
        Assert.Equal("RWY 24", lblRwy(1).Text)
        Assert.Equal("OFF", lblRwy(2).Text)
        ' Worked cycle: "+" goes 24 → 06 → OFF → 24, and "-" from 24 goes to OFF, so OFF sits
        ' between the last and the first runway.
        press(1, "+")
        Assert.Equal("RWY 06", lblRwy(1).Text)
        Assert.Equal(6, dd(1).Runway)
        press(1, "+")
        Assert.Equal("OFF", lblRwy(1).Text)
        Assert.False(dd(1).Active)
        press(1, "+")
        Assert.Equal("RWY 24", lblRwy(1).Text)
        press(1, "-")
        Assert.Equal("OFF", lblRwy(1).Text)
        ' The second label moves the second display only.
        press(2, "-")
        Assert.Equal("RWY 06", lblRwy(2).Text)
        Assert.Equal(6, dd(2).Runway)
        Assert.Equal("OFF", lblRwy(1).Text)
        CloseDisplay(frm)
    End Sub

    <Fact>
    Public Sub AirportButtonChangesAirportOnlyForKnownCode()
        NewDataFolder()
        UseMetarFile("EHAM 011200Z 24012KT 9999 FEW025 14/08 Q1017", "EDDM 011200Z 06006KT 9999 SCT045 15/05 Q1021")
        Dim frm As frmAWOS = OpenDisplay("EHAM")
        Dim lblApt As myPlusMinusButton = GetPrivate(frm, "lblApt")
        Dim btnAirport As Button = lblApt.Controls.OfType(Of Button).Single(Function(b) b.Text = "@")

        ' An empty code and an unknown code both leave the display on EHAM.
        For Each sCode As String In {"", "ZZZZ"}
            WhenDialogShows(Sub(f)
                                Dim dlg As frmRequestAirport = CType(f, frmRequestAirport)
                                ' Opened from the display, the airport dialog hides its column
                                ' options.
                                Assert.False(dlg.opt1.Visible Or dlg.opt2.Visible Or dlg.opt3.Visible Or dlg.lblColumns.Visible)
                                dlg.txtName.Text = sCode
                                dlg.btnOK.PerformClick()
                            End Sub)
            btnAirport.PerformClick()
            Assert.Equal("EHAM", frm.SelectedAirport)
        Next

        WhenDialogShows(Sub(f)
                            CType(f, frmRequestAirport).txtName.Text = "EDDM"
                            CType(f, frmRequestAirport).btnOK.PerformClick()
                        End Sub)
        btnAirport.PerformClick()
        Pump(1500)
        Assert.Equal("EDDM", frm.SelectedAirport)
        Assert.Equal("RWY 26R", CType(GetPrivate(frm, "lblRwy"), myPlusMinusButton())(1).Text)
        Assert.StartsWith("EDDM 011200Z", frm.lblMetar.Text)
        ' The new airport is also saved as LastApt in the config.
        Assert.Equal("EDDM", iniConfig.ReadString("Settings", "LastApt", ""))
        CloseDisplay(frm)
    End Sub

    <Fact>
    Public Sub DisplayBoundsAreKeptPerLayoutAndWindowStateRestored()
        NewDataFolder()
        UseMetarFile("ELLX 011200Z 26009KT 9999 BKN035 12/05 Q1017")
        Dim frm As frmAWOS = OpenDisplay("ELLX", 2)
        frm.SetBounds(40, 50, 700, 500)
        CloseDisplay(frm)
        frm = OpenDisplay("ELLX", 1)
        ' The bounds set for the 2-column layout are not used for the 1-column layout, but are
        ' restored the next time the 2-column layout opens.
        Assert.NotEqual(New Drawing.Rectangle(40, 50, 700, 500), frm.Bounds)
        CloseDisplay(frm)
        frm = OpenDisplay("ELLX", 2)
        Assert.Equal(New Drawing.Rectangle(40, 50, 700, 500), frm.Bounds)
        CloseDisplay(frm)

        ' The state is kept in the shared Geometry section.
        Dim f As New Form With {.WindowState = FormWindowState.Minimized}
        SavePosition(f, ApplicationConfigFilename, "AWOS.2")
        f = New Form
        RestorePosition(f, ApplicationConfigFilename, "AWOS.2", True)
        Assert.Equal(FormWindowState.Minimized, f.WindowState)
    End Sub

    <Fact>
    Public Sub IniFileDefaultsAndWritesKeepOtherLines()
        NewDataFolder()
        Dim ini As New Org.Mentalis.Files.IniReader(Path.Combine(sAppDataFolder, "missing.ini"))
        ' A missing file gives back the default for both integer and string reads.
        Assert.Equal(7, ini.ReadInteger("Settings", "Source", 7))
        Assert.Equal("x", ini.ReadString("Settings", "Source", "x"))

        File.WriteAllLines(ApplicationConfigFilename, {"; kept", "[NOAA]", "Reload=abc", "", "[IVAO]", "Reload=60"})
        Dim cfg As New Org.Mentalis.Files.IniReader("")
        cfg.Filename = ApplicationConfigFilename
        ' A value that is not a number ("abc") also gives back the default.
        Assert.Equal(120, cfg.ReadInteger("NOAA", "Reload", 120))
        Assert.Equal(120, cfg.ReadInteger("NOAA", "Missing", 120))
        Assert.Equal(60, cfg.ReadInteger("IVAO", "Reload", 120))

        cfg.Write("NOAA", "Reload", 90)
        cfg.Section = "NOAA"
        cfg.Write("Metar", "http://127.0.0.1/noaa?ids=")
        cfg.Write("OTHER", "Reload", "20")
        ' Worked: writing an existing key replaces its line in place, a new key in an existing
        ' section goes after that section's last key and before the blank line, and a new section
        ' is appended at the end, with the comment line kept.
        Assert.Equal({"; kept", "[NOAA]", "Reload=90", "Metar=http://127.0.0.1/noaa?ids=", "", "[IVAO]", "Reload=60", "[OTHER]", "Reload=20"},
                     File.ReadAllLines(ApplicationConfigFilename))
    End Sub
End Class
