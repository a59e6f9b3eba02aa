''' <summary>
''' Network download through the stand-in METAR server, first-run data, log clean-up and the
''' report lookup in the downloaded file.
''' </summary>
Public Class DataTests

    ''' <summary>
    ''' Serves both as a report line in the server's file and as the exact text a display is
    ''' expected to show, so a download must pass it through unchanged.
    ''' </summary>
    Private Const EHAM As String = "EHAM 121225Z 24012KT 9999 FEW025 SCT040 14/08 Q1017 NOSIG"

    ' Starts the stand-in server from the test's output folder on a free loopback port and waits
    ' until it answers.
    Private Function StartServer(ByVal ParamArray reports() As String) As Diagnostics.Process
        ' The report file is placed in the test's data folder, and its path is passed to the
        ' server on its command line.
        Dim sFile As String = Path.Combine(sAppDataFolder, "server-reports.txt")
        File.WriteAllLines(sFile, reports)
        ' Binding to port 0 makes the system pick a free loopback port. The listener is stopped
        ' right away so the server can take that port.
        Dim tcp As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        tcp.Start()
        Dim nPort As Integer = CType(tcp.LocalEndpoint, Net.IPEndPoint).Port
        tcp.Stop()
        Dim sExe As String = Path.Combine(Path.GetDirectoryName(GetType(DataTests).Assembly.Location), "MetarServer.exe")
        ' The server runs under mono and gets the port and the report file as its two arguments.
        ' Its standard output is read asynchronously, so its per-request console lines cannot fill
        ' the pipe and block it.
        Dim p As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("mono", """" & sExe & """ " & nPort & " """ & sFile & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        p.BeginOutputReadLine()
        Dim sStatus As String = "http://127.0.0.1:" & nPort & "/status.txt"
        Dim dEnd As Date = Now.AddSeconds(5)
        Do
            Try
                Using wc As New Net.WebClient
                    ' Only an answer that contains the "metar0=" line ends the wait. A
                    ' WebException, such as a refused connection while the server is still
                    ' starting, is retried every 100 ms.
                    If wc.DownloadString(sStatus).Contains("metar0=") Then Exit Do
                End Using
            Catch ex As Net.WebException
                ' After 5 s the server process is killed before the exception is rethrown, so a
                ' failed start leaves no process running.
                If Now > dEnd Then
                    StopServer(p)
                    Throw
                End If
                Threading.Thread.Sleep(100)
            End Try
        Loop
        ' The IVAO source is given the status file, which names /metar.php. NOAA gets a URL ending
        ' in "ids=" so that the station code can be appended to it.
        iniConfig.Write("IVAO", "Metar", sStatus)
        iniConfig.Write("NOAA", "Metar", "http://127.0.0.1:" & nPort & "/noaa?ids=")
        Return p
    End Function

    Private Sub StopServer(ByVal p As Diagnostics.Process)
        p.Kill()
        p.WaitForExit()
        p.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the condition as evaluated after the loop, so a condition that becomes true just at
    ''' the deadline still passes.
    ''' </summary>
    Private Function PumpUntil(ByVal bDone As Func(Of Boolean), ByVal nMilliseconds As Integer) As Boolean
        Dim dEnd As Date = Now.AddMilliseconds(nMilliseconds)
        Do Until bDone() OrElse Now > dEnd
            Pump(100)
        Loop
        Return bDone()
    End Function

    ' Opens the display on a network source and waits for the downloader's file and the timer.
    Private Sub CheckDownload(ByVal nSource As MetarDataSource, ByVal sICAO As String, ByVal sExpected As String)
        ' Source is stored as the enum's integer value and is set before the display opens, so the
        ' display starts on the chosen source.
        iniConfig.Write("Settings", "Source", CInt(nSource))
        Dim frm As frmAWOS = OpenDisplay(sICAO)
        Try
            Dim sFile As String = Path.Combine(sRunningDataFolder, "METAR_" & sICAO & ".TXT")
            ' The first wait is for a file that contains the code. Only then is the exact line
            ' checked and the label polled, each wait with its own 20 s limit.
            Dim bFile As Boolean = PumpUntil(Function() File.Exists(sFile) AndAlso File.ReadAllText(sFile).Contains(sICAO), 20000)
            Assert.True(bFile, nSource.ToString & ": no report downloaded")
            Assert.Contains(sExpected, File.ReadAllLines(sFile))
            Assert.True(PumpUntil(Function() frm.lblMetar.Text = sExpected, 20000), nSource.ToString & " shows " & frm.lblMetar.Text)
        Finally
            CloseDisplay(frm)
        End Try
    End Sub

    <Fact>
    Public Sub StatusFileSourceDownloadsTheAirportsReport()
        NewDataFolder()
        ' The server matches reports by prefix, so a request for EHAM also returns the EHAMX line,
        ' which comes first. The test passes only if the display picks EHAM's own line.
        Dim p As Diagnostics.Process = StartServer("EHAMX 121225Z 00000KT CAVOK 10/05 Q1000", EHAM)
        Try
            CheckDownload(MetarDataSource.SourceIVAO, "EHAM", EHAM)
        Finally
            StopServer(p)
        End Try
    End Sub

    <Fact>
    Public Sub NoaaSourceDownloadsTheAirportsReport()
        NewDataFolder()
        Dim p As Diagnostics.Process = StartServer(EHAM)
        Try
            CheckDownload(MetarDataSource.LinkNOAA, "EHAM", EHAM)
        Finally
            StopServer(p)
        End Try
    End Sub

    <Fact>
    Public Sub UnknownStationLeavesNil()
        NewDataFolder()
        ' The server holds no EHAM report, so the request for EHAM gets an empty body with status
        ' 200.
        Dim p As Diagnostics.Process = StartServer("EDDF 121220Z 27008KT 240V300 CAVOK 16/06 Q1019 NOSIG")
        Try
            iniConfig.Write("Settings", "Source", CInt(MetarDataSource.SourceIVAO))
            Dim frm As frmAWOS = OpenDisplay("EHAM")
            Try
                ' The empty answer is reported, then the timer shows the NIL report.
                Assert.True(PumpUntil(Function() frm.lvwLines.Items.Cast(Of ListViewItem).Any(Function(i) i.Text.EndsWith("Unable to download METAR file")), 20000))
                ' The empty answer must not create the station's report file.
                Assert.False(File.Exists(Path.Combine(sRunningDataFolder, "METAR_EHAM.TXT")))
                Assert.True(PumpUntil(Function() frm.lblRMK.Text = "METAR not available !", 20000))
                Assert.Equal("EHAM NIL", frm.lblMetar.Text)
            Finally
                CloseDisplay(frm)
            End Try
        Finally
            StopServer(p)
        End Try
    End Sub

    <Fact>
    Public Sub FailedStatusDownloadIsReported()
        NewDataFolder()
        Dim p As Diagnostics.Process = StartServer(EHAM)
        Try
            ' The VATSIM source is pointed at the same server with a misspelt status path, which
            ' the server answers with 404.
            iniConfig.Write("VATSIM", "Metar", iniConfig.ReadString("IVAO", "Metar", "").Replace("status.txt", "statu.txt"))
            iniConfig.Write("Settings", "Source", CInt(MetarDataSource.SourceVATSIM))
            Dim frm As frmAWOS = OpenDisplay("EHAM")
            Try
                ' Checked without pumping: the start entry must already be in the log once the
                ' display has opened.
                Assert.Contains(frm.lvwLines.Items.Cast(Of ListViewItem), Function(i) i.Text.EndsWith("VATSIM Data Downloader Started"))
                Assert.True(PumpUntil(Function() frm.lvwLines.Items.Cast(Of ListViewItem).Any(Function(i) i.Text.Contains("Unable to download STATUS.TXT")), 20000))
            Finally
                CloseDisplay(frm)
            End Try
        Finally
            StopServer(p)
        End Try
    End Sub

    <Fact>
    Public Sub MasterDownloadsItsCountryAndClientReadsIt()
        NewDataFolder()
        Dim sEDDF As String = "EDDF 121220Z 27008KT CAVOK 16/06 Q1019"
        Dim sEDDM As String = "EDDM 121220Z 06006KT 9999 SCT045 15/05 Q1021"
        Dim p As Diagnostics.Process = StartServer(EHAM, sEDDF, sEDDM)
        ' The master is a program of its own on the same data folder, as users run it.
        iniConfig.Write("Settings", "Source", CInt(MetarDataSource.SourceIVAO))
        ' A master on EDDF asks the server for its country code. That prefix matches EDDF and EDDM
        ' but not EHAM, so exactly two lines are expected, in the order of the server's file.
        Dim master As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("mono", "VirtualAWOS.exe EDDF /master") With {.UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
        Try
            Dim sFile As String = Path.Combine(sRunningDataFolder, "METAR_MASTER.TXT")
            Assert.True(PumpUntil(Function() File.Exists(sFile) AndAlso File.ReadAllLines(sFile).Length = 2, 20000))
            Assert.Equal({sEDDF, sEDDM}, File.ReadAllLines(sFile))

            ' The client is built through the command-line path, with three columns by default and
            ' RunType Client. It reads the master's file rather than the server, so a 5 s wait is
            ' enough.
            Dim client As frmAWOS = frmStart.CommandLineAWOS({"EDDM", "/client"})
            client.Show()
            Assert.True(PumpUntil(Function() client.lblMetar.Text = sEDDM, 5000), client.lblMetar.Text)
            CloseDisplay(client)
        Finally
            ' The master is an ordinary process, so the same kill, wait and dispose stops it.
            StopServer(master)
            StopServer(p)
        End Try
    End Sub

    <Fact>
    Public Sub FirstRunUnpacksTheShippedDataOnce()
        Dim sFolder As String = NewDataFolder()
        Dim sMarker As String = Path.Combine(sFolder, "1stTime.dat")
        ' The marker written on the first run holds the same bytes as the shipped archive.
        Assert.Equal(File.ReadAllBytes(Path.Combine(sProgramFolder, "1stTime.zip")), File.ReadAllBytes(sMarker))
        Assert.Equal(10, aryApts.Count)
        ' Schiphol: six runways, elevation -11 ft.
        Dim a As AirportType = aryApts("EHAM")
        ' Data holds comma-separated runway:elevation pairs. Empty items are dropped and the rest
        ' sorted, so the check does not depend on their order in the file. Six runways give twelve
        ' ends.
        Dim aryRwys = a.Data.Split(","c).Where(Function(r) r <> "").OrderBy(Function(r) r).ToArray
        Assert.Equal({"04:-11", "06:-11", "09:-11", "18C:-11", "18L:-11", "18R:-11", "22:-11", "24:-11", "27:-11", "36C:-11", "36L:-11", "36R:-11"}, aryRwys)
        Assert.Equal(3000L, CType(aryTATL("EH"), AirportTATL).FixedTA)

        Dim sAirports As String = Path.Combine(sFolder, "AIRPORTS.TXT")
        ' One pipe-separated line: code, name, latitude, longitude, runway data.
        File.WriteAllText(sAirports, "EHAM|Own entry|52.3086|4.7639|27:-11|" & vbLf)
        StartUp()
        LoadAirports()
        Assert.Equal("27:-11", CType(aryApts("EHAM"), AirportType).Data)
        ' With the marker present, StartUp does not unpack again, so only the one written entry is
        ' loaded.
        Assert.Equal(1, aryApts.Count)

        ' Without the marker the next start unpacks again, over the changed file.
        File.Delete(sMarker)
        StartUp()
        LoadAirports()
        Assert.Equal(10, aryApts.Count)
        Assert.True(File.Exists(sMarker))
    End Sub

    <Fact>
    Public Sub StartUpKeepsTheNewestMaxLogfileLogs()
        NewDataFolder()
        For nDay As Integer = 1 To 12
            File.WriteAllText(Path.Combine(sLogFolder, "202401" & nDay.ToString("00") & ".LOG"), "old" & vbLf)
        Next
        iniConfig.Write("Default", "MaxLogfile", 5)
        ' Twelve day logs with a limit of 5: the seven oldest are removed and logged. Today's log
        ' is created for those notes, giving six files.
        StartUp()
        Dim sToday As String = Format(Now, "yyyyMMdd") & ".LOG"
        Dim LogNames = Function() Directory.GetFiles(sLogFolder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray
        ' The five newest stay; the removals are noted in today's log, which is created for it.
        Assert.Equal({"20240108.LOG", "20240109.LOG", "20240110.LOG", "20240111.LOG", "20240112.LOG", sToday}, LogNames())
        Dim sNotes As String = File.ReadAllText(Path.Combine(sLogFolder, sToday))
        For nDay As Integer = 1 To 7
            Assert.Contains("remove log 202401" & nDay.ToString("00") & ".LOG", sNotes)
        Next
        ' Today's log now counts among the five.
        StartUp()
        Assert.Equal({"20240109.LOG", "20240110.LOG", "20240111.LOG", "20240112.LOG", sToday}, LogNames())
    End Sub

    <Fact>
    Public Sub GetMetarMatchesTheFirstTokenOnly()
        NewDataFolder()
        ' The file does not exist yet, so the lookup gives the NIL line.
        NetworkWhazzupfile = Path.Combine(sRunningDataFolder, "METAR_TEST.TXT")
        Assert.Equal("EHAM NIL", GetMetar("EHAM"))
        Dim sEHAMX As String = "EHAMX 121225Z 00000KT CAVOK 10/05 Q1000"
        Dim sEDDF As String = "EDDF 121220Z 27008KT CAVOK 16/06 Q1019 RMK EHAM"
        File.WriteAllLines(NetworkWhazzupfile, {sEHAMX, sEDDF})
        ' EHAMX shares only a prefix with EHAM, and EDDF mentions EHAM only after its first token,
        ' so neither line matches.
        Assert.Equal("EHAM NIL", GetMetar("EHAM"))
        ' A blank line is skipped. Of the two EHAM lines, the first one in the file is returned.
        File.WriteAllLines(NetworkWhazzupfile, {sEHAMX, sEDDF, "", EHAM, "EHAM 121155Z 23010KT 9999 FEW025 14/08 Q1018"})
        Assert.Equal(EHAM, GetMetar("EHAM"))
        Assert.Equal(sEDDF, GetMetar("EDDF"))
        ' EHA is a prefix of EHAM but not a whole first token, so the result is "EHA NIL".
        Assert.Equal("EHA NIL", GetMetar("EHA"))
    End Sub

End Class
