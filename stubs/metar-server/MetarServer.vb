' Stand-in for the online METAR services (the IVAO and VATSIM status and METAR servers and the
' NOAA METAR page) that the background downloader of frmAWOS reaches through its Settings URLs.
' Usage: MetarServer.exe PORT [REPORTFILE]. REPORTFILE has one report a line, starting with the
' station code; it defaults to metars.txt beside the program.
'   /status.txt       status text whose "metar0=" line names /metar.php (sources 0 and 2)
'   /metar.php?id=X   the report lines whose station starts with X (sources 0 to 3)
'   /noaa?ids=X       an HTML page with those reports in the block ParseNOAA cuts out (source 4)
Module MetarServer

    Sub Main(ByVal args() As String)
        Dim port As Integer = CInt(args(0))
        Dim reportFile As String
        If args.Length > 1 Then
            reportFile = args(1)
        Else
            reportFile = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "metars.txt")
        End If
        Dim prefix As String = "http://127.0.0.1:" & port & "/"
        Dim listener As New System.Net.HttpListener()
        listener.Prefixes.Add(prefix)
        listener.Start()
        Console.WriteLine("METAR server listening on " & prefix & " with reports from " & reportFile)

        Do While True
            Dim ctx As System.Net.HttpListenerContext = listener.GetContext()
            Dim body As String = ""
            ctx.Response.StatusCode = 200
            Select Case ctx.Request.Url.AbsolutePath.ToLower
                Case "/status.txt"
                    body = "; Status file of the METAR server stand-in." & vbLf &
                           "; Each metar0= line names a server that answers <url>?id=ICAO." & vbLf &
                           "metar0=" & prefix & "metar.php" & vbLf
                Case "/metar.php"
                    For Each report As String In FindReports(reportFile, QueryValue(ctx.Request.Url.Query, "id"))
                        body &= report & vbLf
                    Next
                Case "/noaa"
                    Dim reports As List(Of String) = FindReports(reportFile, QueryValue(ctx.Request.Url.Query, "ids"))
                    ' ParseNOAA keeps the text after the FONT tag, turns each "</FONT><BR>" into a
                    ' line break and cuts before "</TD>", so the block must use bare line feeds.
                    If reports.Count > 0 Then
                        body = "<HTML><BODY><TABLE><TR><TD>" & vbLf & "<FONT FACE=""Monospace,Courier"">"
                        For Each report As String In reports
                            body &= report & "</FONT><BR>" & vbLf
                        Next
                        body &= "</TD></TR></TABLE></BODY></HTML>" & vbLf
                    End If
                Case Else
                    ctx.Response.StatusCode = 404
            End Select
            Console.WriteLine(ctx.Request.RawUrl & " -> " & ctx.Response.StatusCode & ", " & body.Length & " bytes")
            Dim data() As Byte = System.Text.Encoding.ASCII.GetBytes(body)
            ctx.Response.ContentType = "text/plain"
            If ctx.Request.Url.AbsolutePath.ToLower = "/noaa" Then ctx.Response.ContentType = "text/html"
            ctx.Response.ContentLength64 = data.Length
            ctx.Response.OutputStream.Write(data, 0, data.Length)
            ctx.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' Returns the value of the named query item. Leading "?" are dropped first, since the
    ''' downloader may append "?id=" to a URL that already ends in "?".
    ''' </summary>
    Function QueryValue(ByVal query As String, ByVal name As String) As String
        For Each item As String In query.TrimStart("?"c).Split("&"c)
            If item.ToLower.StartsWith(name & "=") Then Return Uri.UnescapeDataString(item.Substring(name.Length + 1)).Trim.ToUpper
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The file is read on every request, so edits show at the next download. A code of two letters
    ''' (a display started with /master) matches every station of that country.
    ''' </summary>
    Function FindReports(ByVal reportFile As String, ByVal code As String) As List(Of String)
        Dim found As New List(Of String)
        If code = "" Then Return found
        For Each line As String In IO.File.ReadAllLines(reportFile)
            If line.Trim <> "" AndAlso line.Trim.ToUpper.StartsWith(code) Then found.Add(line.Trim)
        Next
        Return found
    End Function

End Module
