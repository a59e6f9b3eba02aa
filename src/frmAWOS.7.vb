' Runs a background downloader that fetches METAR data for the current airport and shows its state
' in a tray icon and a log list. StartAirport sets the output path and calls BackgroundSetup,
' which starts a BackgroundWorker whose DoWork picks a branch from the MetarDataSource passed to
' it. For network sources DoWork first gets a server list from a status file, either cached or
' downloaded with WebClient. It then repeatedly picks a random server, downloads the report to a
' work file, copies it to NetworkWhazzupfile and waits nReloadInterval seconds between rounds. The
' worker and the WebClient handlers signal each other through the shared sDownloadedContent field,
' and each state reaches the UI thread as a progress code that bgwDownloader_ProgressChanged turns
' into an icon drawn by TextIcon and a log line.
Partial Public Class frmAWOS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' SourceIVAO and SourceVATSIM read their server list from a status file under the key
    ''' "metar0". LinkIVAO, LinkVATSIM and LinkNOAA use OnlineStatusURL as the only server. Any
    ''' other value only runs the countdown.
    ''' Negative codes and codes 101 to 110 reported from here are status codes, not percentages.
    ''' </summary>
    Private Sub bgwDownloader_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Dim worker As System.ComponentModel.BackgroundWorker = DirectCast(sender, System.ComponentModel.BackgroundWorker)
        Dim source As MetarDataSource = e.Argument

        ' One WebClient serves both the status-file phase and the report phase. Each phase adds
        ' its handlers as it begins, so the string handler stays attached later but only string
        ' downloads raise it.
        Dim WC As New System.Net.WebClient()
        Dim runFileDownloaderLoop As Boolean = True
        ' bUptodate starts True so that 102 can be reported only when the very first round finds a
        ' fresh report. Every round sets it to False, so 102 is reported at most once per run.
        Dim bUptodate As Boolean = True
        ' Holds the server base URLs. While it stays empty, the download loop further down never
        ' runs and DoWork returns.
        Dim myArray As New ArrayList

        If (source = MetarDataSource.SourceIVAO) Or (source = MetarDataSource.SourceVATSIM) Then
            Dim BaseFileName As String = sRunningDataFolder & System.IO.Path.DirectorySeparatorChar & "Status" & IIf(source = MetarDataSource.SourceIVAO, "IVAO", "VATSIM") & ".dat"
            If System.IO.File.Exists(BaseFileName) Then
                ' The cached status file is reused only if it is longer than 100 bytes and less
                ' than 12 hours old, and only if it yields at least one server; otherwise it is
                ' downloaded again.
                If (FileLen(BaseFileName) > 100) And (DateDiff(DateInterval.Hour, FileDateTime(BaseFileName), Now) < 12) Then
                    myArray = ParseStatusTxt(BaseFileName, "metar0")
                    If (myArray Is Nothing) = False Then runFileDownloaderLoop = False
                End If
            End If
            If runFileDownloaderLoop Then
                AddHandler WC.DownloadStringCompleted, AddressOf WhazzupStringDownloaded

                ' The loop repeats only while the downloaded text yields no server. With an empty
                ' OnlineStatusURL nothing is fetched, and the list keeps what the cache check left
                ' in it.
                Do While OnlineStatusURL <> ""
                    ' Reset so the wait below can tell the new result apart from the one left by
                    ' an earlier download.
                    sDownloadedContent = Nothing
                    WC.DownloadStringAsync(New Uri(OnlineStatusURL))

                    ' The completion handler sets sDownloadedContent, to "" when the download
                    ' failed, so the poll ends when the download ends or on cancellation.
                    ' Cancellation is checked every 500 ms. A failed download lists no server and
                    ' is asked again after the pause below.
                    Do While sDownloadedContent Is Nothing
                        System.Threading.Thread.Sleep(500)
                        If worker.CancellationPending Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    Loop
                    Logfile("Downloaded " & OnlineStatusURL & " Bytes:" & sDownloadedContent.Length)
                    ' The text is saved over the cache file before parsing, so a later run's age
                    ' check sees this download. ParseStatusTxt compares keys case-insensitively,
                    ' so "METAR0" matches the same lines as "metar0".
                    System.IO.File.WriteAllText(BaseFileName, sDownloadedContent)
                    If myArray Is Nothing = False Then
                        If myArray.Count > 0 Then myArray.Clear()

                    End If
                    myArray = ParseStatusTxt(BaseFileName, "METAR0")
                    If (myArray Is Nothing = True) Then
                        ' -999 shows the status failure icon; the pause is 120 steps of 500 ms, so
                        ' about 60 seconds before the next attempt.
                        worker.ReportProgress(-999)
                        For i As Integer = 1 To 120 'sec
                            System.Threading.Thread.Sleep(500)
                            If worker.CancellationPending Then
                                e.Cancel = True
                                Exit Sub
                            End If
                        Next
                    Else
                        Exit Do
                    End If
                Loop
                ' -1 is reported both when a server list was found and when the loop was skipped
                ' because of an empty URL.
                worker.ReportProgress(-1)

            Else
                worker.ReportProgress(-2)

            End If
        ElseIf (source = MetarDataSource.LinkIVAO) Or (source = MetarDataSource.LinkVATSIM) Or (source = MetarDataSource.LinkNOAA) Then
            myArray.Add(OnlineStatusURL)

        End If
        Dim RequestIndex As Integer

        ' SourceOTHER skips downloading and falls through to the countdown loop.
        If (source = MetarDataSource.SourceIVAO) Or (source = MetarDataSource.SourceVATSIM) Or (source = MetarDataSource.LinkIVAO) Or (source = MetarDataSource.LinkVATSIM) Or (source = MetarDataSource.LinkNOAA) Then

            ' These handlers feed sDownloadedContent with the percentage text and then
            ' "COMPLETED", which the wait loop below reads.
            AddHandler WC.DownloadProgressChanged, AddressOf File_DownloadProgressChanged
            AddHandler WC.DownloadFileCompleted, AddressOf File_DownloadFileCompleted

            ' Each network source has its own work file, and the three Link sources share
            ' METAR.dat.
            Dim DefaultMetarSaved As String = ""
            Select Case source
                Case MetarDataSource.SourceIVAO
                    DefaultMetarSaved = sRunningDataFolder & IO.Path.DirectorySeparatorChar & "METARIVAO.dat"
                Case MetarDataSource.SourceVATSIM
                    DefaultMetarSaved = sRunningDataFolder & IO.Path.DirectorySeparatorChar & "METARVATSIM.dat"
                Case Else
                    DefaultMetarSaved = sRunningDataFolder & IO.Path.DirectorySeparatorChar & "METAR.dat"
            End Select

            ' myArray is not changed inside this loop, so once it has entries the loop runs until
            ' cancellation.
            Do While (myArray.Count > 0)
                runFileDownloaderLoop = True
                If System.IO.File.Exists(NetworkWhazzupfile) Then
                    ' A non-empty report younger than nReloadInterval seconds skips this round's
                    ' download; with nReloadInterval = 60, a 30-second-old file is kept.
                    If (FileLen(NetworkWhazzupfile) > 0) And (DateDiff(DateInterval.Second, FileDateTime(NetworkWhazzupfile), Now) < nReloadInterval) Then runFileDownloaderLoop = False
                End If

                If runFileDownloaderLoop Then
                    ' Removing the old work file means a failed download leaves no stale file for
                    ' the checks after the wait. A failed delete is ignored.
                    If System.IO.File.Exists(DefaultMetarSaved) Then
                        Try
                            System.IO.File.Delete(DefaultMetarSaved)
                        Catch ex As Exception

                        End Try
                    End If
                    Dim numberGen As System.Random
                    ' The seed is a millisecond value from 0 to 999. Next(0, Count) returns an
                    ' index from 0 to Count - 1, so with 3 servers it returns 0, 1 or 2.
                    numberGen = New System.Random(Date.Now.Millisecond)
                    RequestIndex = numberGen.Next(0, myArray.Count)
                    Dim sRequest As String
                    ' LinkNOAA appends the airport code directly, without "?id=". The Master run
                    ' type sends LeftS(Apt.ICAO, 2) instead of the full code.
                    If source = MetarDataSource.LinkNOAA Then sRequest = myArray(RequestIndex) + IIf(RunType = AWOSType.Master, LeftS(Apt.ICAO, 2), Apt.ICAO) Else sRequest = myArray(RequestIndex) + "?id=" + IIf(RunType = AWOSType.Master, LeftS(Apt.ICAO, 2), Apt.ICAO)
                    Debug.Print(sRequest)
                    Logfile("Downloading: " & sRequest)
                    sDownloadedContent = Nothing
                    WC.DownloadFileAsync(New Uri(sRequest), DefaultMetarSaved)
                    ' The wait ends when the completion handler writes "COMPLETED", once the file is
                    ' closed; until then the progress handler writes the percentage. Both handlers
                    ' share sDownloadedContent with this loop, so it is reset before each request.
                    Do While (sDownloadedContent <> "COMPLETED")
                        System.Threading.Thread.Sleep(500)
                        If worker.CancellationPending Then
                            e.Cancel = True
                            Exit Sub
                        End If
                        worker.ReportProgress(Val(sDownloadedContent))
                    Loop
                    Logfile("Download " & sRequest & " Response:" & sDownloadedContent)
                    ' A missing or empty work file counts as a failed download (-998), and an
                    ' empty one is also removed.
                    If System.IO.File.Exists(DefaultMetarSaved) Then
                        If (FileLen(DefaultMetarSaved) > 0) Then
                            Logfile("Download " & sRequest & "  Bytes:" & CLng(FileLen(DefaultMetarSaved)))
                            ' The file is overwritten on each successful download. For LinkNOAA it
                            ' is then reduced to the report text by ParseNOAA.
                            System.IO.File.Copy(DefaultMetarSaved, NetworkWhazzupfile, True)
                            If source = MetarDataSource.LinkNOAA Then ParseNOAA(NetworkWhazzupfile)
                        Else
                            Try
                                System.IO.File.Delete(DefaultMetarSaved)
                                worker.ReportProgress(-998)
                            Catch ex As Exception

                            End Try

                        End If
                    Else
                        worker.ReportProgress(-998)

                    End If

                    ' The code reported here describes the output file, not this download. If a
                    ' download fails but the file from an earlier round is 5 minutes old, 101 is
                    ' still reported; if it is over 10 minutes old, 110 is reported. An empty
                    ' output file is deleted and no code is sent.
                    If System.IO.File.Exists(NetworkWhazzupfile) Then
                        If (FileLen(NetworkWhazzupfile) > 0) Then
                            If (DateDiff(DateInterval.Minute, FileDateTime(NetworkWhazzupfile), Now) > 10) Then
                                worker.ReportProgress(110)

                            Else
                                worker.ReportProgress(101)

                            End If
                            Logfile(NetworkWhazzupfile & "  " & FileDateTime(NetworkWhazzupfile))
                        Else
                            System.IO.File.Delete(NetworkWhazzupfile)
                        End If
                    Else
                        worker.ReportProgress(110)

                    End If
                    bUptodate = False

                Else
                    If (bUptodate = True) Then
                        worker.ReportProgress(102)
                        bUptodate = False
                    End If
                End If

                ' Waits nReloadInterval seconds in 500 ms steps, checking for cancellation at each
                ' step; 60 gives 120 steps. No countdown values are reported in this branch.
                For i As Integer = 1 To (nReloadInterval * 2)  'sec
                    If worker.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    System.Threading.Thread.Sleep(500)
                Next
            Loop
        Else

            ' Any source outside the five network values reports 101 each round and then reports a
            ' countdown.
            Do While True

                ' work...
                worker.ReportProgress(101)

                For i As Integer = 1 To (nReloadInterval * 2)
                    If worker.CancellationPending Then
                        e.Cancel = True
                        Exit Sub
                    End If
                    ' The value is minus the remaining time in milliseconds. With nReloadInterval
                    ' = 60, i = 1 gives (1 - 120) / 2 * 1000 = -59500 and i = 120 gives 0.
                    worker.ReportProgress((i - (nReloadInterval * 2)) / 2 * 1000)

                    System.Threading.Thread.Sleep(500)
                Next

            Loop

        End If

    End Sub

    ''' <summary>
    ''' Collects the values of all lines whose key matches WhazzupFileType. A line counts only if,
    ''' after trimming, it is longer than 8 characters and has "=" after at least one character. The
    ''' key is the text before the first "=", untrimmed, so "metar0 =x" does not match. For example,
    ''' "metar0=abcd" yields "abcd". The function returns Nothing instead of an empty list, and
    ''' callers test for that.
    ''' </summary>
    Private Function ParseStatusTxt(filename As String, WhazzupFileType As String) As ArrayList
        Dim aryLines() As String
        Dim _FoundedServers As New ArrayList
        aryLines = System.IO.File.ReadAllLines(filename)
        Logfile("STATUS.TXT Rows: " & aryLines.Count)

        Dim sWs As String
        For i As Integer = 0 To (aryLines.Count - 1)
            sWs = aryLines(i).Trim
            If (sWs.Length > 8) And (sWs.IndexOf("=") > 0) Then
                If sWs.Substring(0, sWs.IndexOf("=")).ToUpper = WhazzupFileType.ToUpper() Then
                    sWs = sWs.Substring(sWs.IndexOf("=") + 1)
                    If sWs <> "" Then
                        _FoundedServers.Add(sWs)
                    End If
                End If
            End If
        Next

        If _FoundedServers.Count > 0 Then
            Return _FoundedServers
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Cuts the report text out of an HTML page and writes it back over the same file. It starts at
    ''' the Monospace FONT tag, removes every copy of that tag and every line feed, turns each
    ''' "&lt;/FONT&gt;&lt;BR&gt;" into a line break and cuts with LeftS at the first "&lt;/TD&gt;".
    ''' If the tag is absent, the file is left as it is.
    ''' </summary>
    Private Sub ParseNOAA(filename As String)

        Dim WhazzupContent As String = System.IO.File.ReadAllText(filename)
        Dim result As String
        Dim sBlockStart As String
        result = ""
        sBlockStart = "<FONT FACE=" & Chr(34) & "Monospace,Courier" & Chr(34) & ">"

        Dim FindStart As Integer
        FindStart = WhazzupContent.IndexOf(sBlockStart)
        If FindStart >= 0 Then
            result = WhazzupContent.Substring(FindStart)
            result = result.Replace(sBlockStart, "")
            result = result.Replace(vbLf, "")

            result = result.Replace("</FONT><BR>", Environment.NewLine)
            FindStart = result.IndexOf("</TD>")
            If FindStart >= 0 Then
                result = LeftS(result, FindStart)
            End If
            System.IO.File.WriteAllText(filename, result.Trim())
        End If
    End Sub

    ''' <summary>
    ''' BackgroundWorker raises this on the thread that started the worker, so the tray icon and
    ''' list are updated there. Select Case takes the first match, so the negative status codes must
    ''' stay above Case Is &lt;= 0.
    ''' </summary>
    Private Sub bgwDownloader_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)

        Select Case e.ProgressPercentage
            Case -999
                TextIcon("X", -1)
                infoIcon.Text = sApplicationName & " - Status.txt Failed"
                UpdateLogLines("Unable to download STATUS.TXT ")


            Case -998
                TextIcon("!!", -1)
                infoIcon.Text = sApplicationName & " - METAR Failed"
                UpdateLogLines("Unable to download METAR file")


            Case -2
                TextIcon("?", 0)
                infoIcon.Text = sApplicationName & " - Status.txt already present OK"
                UpdateLogLines("STATUS.TXT Already Present")


            Case -1
                TextIcon("?", 0)
                infoIcon.Text = sApplicationName & " - Status.txt OK"
                UpdateLogLines("STATUS.TXT Downloaded ")


            ' 101 writes no log line, so repeated successful rounds do not fill the list; 102 and
            ' 110 differ from it only in their icon and text.
            Case 101
                TextIcon("OK", 100)
                infoIcon.Text = sApplicationName & " - Download OK"
            Case 102
                TextIcon("OK", 100)

                infoIcon.Text = sApplicationName & " - METAR already present OK"
                UpdateLogLines("METAR Already Present ")


            Case 110
                TextIcon("KO", -1)
                infoIcon.Text = sApplicationName & " - Download Error"


            ' This catches the countdown values, 0 and below, that no case above matches; a
            ' download at 0 percent shows here too. The text shows value \ 1000. With
            ' nReloadInterval = 60, -59500 shows " -59" with a bar of 100 - 99 = 1, and -500 shows
            ' " 0" with a full bar of 100. Download percentages 1 to 100 go to Case Else.
            Case Is <= 0
                TextIcon(" " & (e.ProgressPercentage \ 1000).ToString(), (100 - Math.Abs(e.ProgressPercentage \ (nReloadInterval * 10))))
                infoIcon.Text = Apt.ICAO & " " & sApplicationName & " Waiting ..."

            Case Else
                ' Receives download percentages from 1 to 100. At 100, TextIcon fills the whole
                ' icon with c_ValuesBack.
                TextIcon(e.ProgressPercentage.ToString() & "%", e.ProgressPercentage)
                infoIcon.Text = sApplicationName & " - Downloading " & e.ProgressPercentage.ToString() & "%"

        End Select
        ' Set on every report, so the icon reappears even if it was hidden elsewhere.
        infoIcon.Visible = True
    End Sub

    ''' <summary>
    ''' Only writes debug output. The worker ends only through cancellation or an exception, because
    ''' both of DoWork's loops otherwise never exit.
    ''' </summary>
    Private Sub bgwDownloader_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If e.Cancelled Then
            Debug.Print("Worker cancelled")
        Else
            If e.Error IsNot Nothing Then

                Debug.Print("Error Worker ")
            Else
                ' Download Succeeded
            End If
        End If
    End Sub

    ''' <summary>
    ''' Set on success, error and cancellation alike, so the wait in DoWork always ends. The
    ''' file-length check there then decides whether the download succeeded.
    ''' </summary>
    Private Sub File_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        sDownloadedContent = "COMPLETED"
    End Sub
    Private Sub File_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        Dim receivedBytes = e.BytesReceived
        Dim totalBytes = e.TotalBytesToReceive
        ' Guards against division by zero; for example, 512 of 2048 bytes gives 25.
        If totalBytes = 0 Then totalBytes = 1
        Dim Perc As Double = (receivedBytes / totalBytes) * 100
        ' Progress and completion events run on pool threads in any order, so a late progress
        ' event leaves "COMPLETED" in place.
        Dim sNow As String = sDownloadedContent
        ' CompareExchange compares by reference and writes the percentage only if the field still
        ' holds the string read into sNow. A completion that lands between the read and the write
        ' is therefore not overwritten.
        If sNow <> "COMPLETED" Then Threading.Interlocked.CompareExchange(sDownloadedContent, Math.Truncate(Perc).ToString, sNow)
    End Sub

    Public Sub WhazzupStringDownloaded(ByVal sender As Object, ByVal e As System.Net.DownloadStringCompletedEventArgs)

        ' On error or cancellation sDownloadedContent is empty, so the waiting loop ends and finds
        ' no server.
        If e.Cancelled OrElse e.Error IsNot Nothing Then sDownloadedContent = "" Else sDownloadedContent = e.Result

    End Sub

    ''' <summary>
    ''' Must run before any progress report, since ProgressChanged and TextIcon use infoIcon. The
    ''' form's own icon is shown until the first TextIcon call.
    ''' </summary>
    Private Sub CreateNotifyIcon()

        infoIcon = New NotifyIcon
        With infoIcon
            .Icon = Me.Icon
            .Text = sApplicationName & " - Data Downloader"
            .Visible = True
        End With
    End Sub

    ''' <summary>
    ''' Draws a 16 by 16 tray icon. A value of 100 fills it with c_ValuesBack, a negative value
    ''' fills it with c_ValuesFore, and values from 0 to 99 fill the top 16 * nPerc \ 100 rows (50
    ''' gives 8 rows, 0 gives none). A frame and the 6-pixel text are drawn on top.
    ''' </summary>
    Private Sub TextIcon(sMsg As String, nPerc As Integer)

        ' Static, so it keeps the handle of the icon now shown from one call to the next.
        Static hLastIcon As IntPtr
        Dim iconFont As New Font("Arial", 6.0F, FontStyle.Regular, GraphicsUnit.Pixel)
        Dim icon1 As Bitmap = New Bitmap(16, 16)
        Dim g1 As Graphics = Graphics.FromImage(icon1)
        Try

            g1.Clear(Color.White)

            If nPerc = 100 Then
                g1.FillRectangle(New SolidBrush(c_ValuesBack), New Rectangle(0, 0, 16, 16 * nPerc \ 100))


            ElseIf nPerc < 0 Then
                g1.FillRectangle(New SolidBrush(c_ValuesFore), New Rectangle(0, 0, 16, 16))

            Else

                g1.FillRectangle(New SolidBrush(c_ValuesFore), New Rectangle(0, 0, 16, 16 * nPerc \ 100))

            End If

            g1.DrawRectangle(New Pen(c_ValuesFore, 2), New Rectangle(1, 1, 14, 14))
            g1.DrawRectangle(New Pen(Color.Black, 1), New Rectangle(0, 0, 16, 16))

            g1.DrawString(sMsg, iconFont, New SolidBrush(c_ValuesFore), 2, 4)
            Dim hIcon As IntPtr
            hIcon = icon1.GetHicon
            Dim myIcon As Icon = System.Drawing.Icon.FromHandle(hIcon)
            infoIcon.Icon = myIcon
            ' Icon.FromHandle does not take ownership of the handle from GetHicon. The tray keeps
            ' using the icon it shows, so the handle of the icon it replaced is released here.
            If hLastIcon <> IntPtr.Zero Then DestroyIcon(hLastIcon)
            hLastIcon = hIcon

        Catch ex As Exception

        Finally
            ' Released also when drawing failed.
            iconFont.Dispose()
            icon1.Dispose()
            g1.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Adds a line stamped with the time, drops the oldest line once there are more than 300, and
    ''' scrolls to the newest. It touches controls, so it is called from the UI thread
    ''' (ProgressChanged and StartAirport).
    ''' </summary>
    Public Sub UpdateLogLines(sMsg As String)

        Dim Item As ListViewItem
        With lvwLines

            Item = .Items.Add(New ListViewItem(New String() {Format(Now, "HH:mm:ss") & "  " & sMsg}))
            If .Items.Count > 300 Then
                .Items.RemoveAt(0)
            End If
            .EnsureVisible(.Items.Count - 1)
            .SelectedItems.Clear()

            .Refresh()
        End With
    End Sub
    ''' <summary>
    ''' For network sources the previous output file is deleted, so the first round's age check
    ''' finds nothing and downloads at once. SourceOTHER keeps its file.
    ''' </summary>
    Private Sub BackgroundSetup()
        If nManagerDataSource <> MetarDataSource.SourceOTHER Then
            If System.IO.File.Exists(NetworkWhazzupfile) Then
                System.IO.File.Delete(NetworkWhazzupfile)
            End If

        End If
        Dim bgwDownloader As New System.ComponentModel.BackgroundWorker()
        With bgwDownloader
            .WorkerSupportsCancellation = True

            .WorkerReportsProgress = True
            AddHandler .DoWork, AddressOf bgwDownloader_DoWork
            AddHandler .ProgressChanged, AddressOf bgwDownloader_ProgressChanged
            AddHandler .RunWorkerCompleted, AddressOf bgwDownloader_RunWorkerCompleted
            ' DoWork reads this argument as the MetarDataSource that picks its branch.
            .RunWorkerAsync(nManagerDataSource)
            ' The worker is kept in m_WorkerList after it has been started.
            m_WorkerList.Add(bgwDownloader)
        End With
    End Sub

    ''' <summary>
    ''' DisableAWOS runs first. NetworkWhazzupfile must be set before BackgroundSetup, because both
    ''' it and DoWork use that path; other run types keep the path they already have. The timer
    ''' polls every 5 s with the downloader running and every 500 ms without it.
    ''' </summary>
    Private Sub StartAirport(Optional EnableBackground As Boolean = True)
        DisableAWOS()
        If EnableBackground Then

            If RunType = AWOSType.StandAlone Then

                ' Standalone runs use one report file per airport, named METAR_ plus the ICAO code
                ' plus .TXT.
                NetworkWhazzupfile = sRunningDataFolder & IO.Path.DirectorySeparatorChar & "METAR_" & Apt.ICAO & ".TXT"
            End If
            BackgroundSetup()

            Dim sTtpInfo = "Data Downloader Started"
            Select Case nManagerDataSource

                Case MetarDataSource.SourceOTHER
                    sTtpInfo = "Data Path Monitor started"

                Case MetarDataSource.SourceIVAO, MetarDataSource.LinkIVAO

                    sTtpInfo = "IVAO Data Downloader Started"

                Case MetarDataSource.SourceVATSIM, MetarDataSource.LinkVATSIM

                    sTtpInfo = "VATSIM Data Downloader Started"

                Case MetarDataSource.LinkNOAA

                    sTtpInfo = "NOAA Data Downloader Started"

            End Select

            If chkBallon Then infoIcon.ShowBalloonTip(100, sApplicationName, sTtpInfo, ToolTipIcon.Info)
            UpdateLogLines(sTtpInfo)
            myTimer.Interval = 5000
        Else
            myTimer.Interval = 500
        End If

        lblOther.Text = ""
        lblMetar.Text = "Downloading data ..."
        lblMetar.BackColor = c_BrightBack
        myTimer.Start()
    End Sub


    Private Sub lvwLines_DoubleClick(sender As Object, e As EventArgs) Handles lvwLines.DoubleClick
        ShowHideLvLines()
    End Sub

    ''' <summary>
    ''' Both handlers below call this, so the list can be toggled by a double-click or by a left
    ''' click on its empty area.
    ''' </summary>
    Private Sub ShowHideLvLines()
        lvwLines.Visible = Not lvwLines.Visible
    End Sub

    Private Sub lvwLines_MouseUp(sender As Object, e As MouseEventArgs) Handles lvwLines.MouseUp


        If e.Button = MouseButtons.Left Then
            ' If mouse was clicked in the blank area. 
            Dim MisHt As System.Windows.Forms.ListViewHitTestInfo = lvwLines.HitTest(e.Location)
            If MisHt.Item Is Nothing Then

                ShowHideLvLines()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Four Integer fields in the order left, top, right, bottom.
    ''' </summary>
    Public Structure Rect
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure

End Class
