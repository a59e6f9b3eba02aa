' Shared helpers and global state for the program. StartUp must run first: it builds the per-user
' data, log and config paths, opens the config INI, unpacks first-run files once and trims old
' logs. Most other routines read those paths. The airport database is imported from one of two
' text formats, rewritten as a sorted pipe-delimited AIRPORTS.TXT, and loaded into the aryApts
' hashtable by ICAO code. Transition tables load into aryTATL, where GetTA and GetTL use the
' longest matching ICAO prefix. METAR lines come from a plain text file. The remaining routines
' are WinForms helpers for window geometry, fonts, colors, images, window z-order and text
' wrapping.
Imports VirtualAWOS.Org.Mentalis.Files
Imports System.IO
Imports System.Text
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Threading


Public Module VirtualAWOS

#Region " Declare/Win32 API "
    ''' <summary>
    ''' One airport record as stored in aryApts. Data holds the runway list as comma-terminated
    ''' "runway:value," pairs built by ImportAirports. Latitude and Longitude are decimal degrees
    ''' once LoadAirports has scaled them.
    ''' </summary>
    Public Structure AirportType
        Public ICAO As String
        Public Name As String
        Public Data As String
        Public Longitude As Double
        Public Latitude As Double
    End Structure

    ''' <summary>
    ''' One row of TAB_TATL.TXT. ICAOFilter is an ICAO prefix matched by GetTA and GetTL. A FixedTA
    ''' of -1, or a FixedTL of -1 or 0, means there is no fixed value; GetTL then falls back to
    ''' CalculationCode.
    ''' </summary>
    Public Structure AirportTATL
        Public ICAOFilter As String
        Public FixedTA As Long
        Public FixedTL As Long
        Public CalculationCode As String
        Public Note As String
    End Structure

    Public Enum AWOSType As Integer
        StandAlone = 0
        Master = 1
        Client = 2
    End Enum
    ''' <summary>
    ''' The numeric values are set explicitly and are not in declaration order, so code that
    ''' compares or stores these as integers sees 4 for LinkNOAA and 5 for SourceOTHER.
    ''' </summary>
    Public Enum MetarDataSource
        SourceIVAO = 0
        LinkIVAO = 1
        SourceVATSIM = 2
        LinkVATSIM = 3
        SourceOTHER = 5
        LinkNOAA = 4
    End Enum

    ''' <summary>
    ''' Releases a native icon handle. Any handle created from a managed image must be passed here,
    ''' because the managed wrappers do not free it.
    ''' </summary>
    Public Declare Auto Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Integer

    ''' <summary>
    ''' Win32 call used only by MakeTopMost to change a window's z-order.
    ''' </summary>
    Private Declare Auto Function SetWindowPos Lib "user32.dll" ( _
                            ByVal hWnd As IntPtr, _
                            ByVal hWndInsertAfter As IntPtr, _
                            ByVal X As Integer, _
                            ByVal Y As Integer, _
                            ByVal cx As Integer, _
                            ByVal cy As Integer, _
                            ByVal uFlags As Integer) _
                            As Boolean

    ''' <summary>
    ''' The SWP flags tell SetWindowPos to ignore the X, Y, cx and cy arguments, so only the z-order
    ''' changes.
    ''' </summary>
    Private Const SWP_NOSIZE As Integer = 1
    Private Const SWP_NOMOVE As Integer = 2
#End Region

    ''' <summary>
    ''' Filled by LoadAirports with ICAO code keys and boxed AirportType values. It is Nothing until
    ''' that runs, and AirportList depends on it.
    ''' </summary>
    Public aryApts As Hashtable
    ''' <summary>
    ''' Filled by LoadTATL with ICAO prefix keys and AirportTATL values. GetTA and GetTL return -1
    ''' while it is Nothing.
    ''' </summary>
    Public aryTATL As Hashtable
    Public sApplicationName As String, sMainFunction As String
    Public sManagerConfigIni As String

    ''' <summary>
    ''' The METAR source settings and NetworkWhazzupfile are only declared here. GetMetar reads
    ''' whatever path NetworkWhazzupfile holds at call time.
    ''' </summary>
    Public nDataSource As MetarDataSource
    Public sMetarSource As String
    Public ApplicationConfigFilename As String
    Public nReloadInterval As Long
    Public NetworkWhazzupfile As String

    Public Apt As AirportType
    Public iniConfig As IniReader
    Public FontConverter As System.ComponentModel.TypeConverter

    Public Processing As Boolean
    Public sAppDataFolder As String
    Public sSessionsFolder As String
    Public sLogFolder As String
    Public sRunningDataFolder As String
    Public sLayoutTemplateFolder As String
    Public sProgramFolder As String
    Public sWhazzupFile As String
    Public bGDebug As Boolean

    ''' <summary>
    ''' Win32 sentinels for the hWndInsertAfter argument: -1 puts the window above all non-topmost
    ''' windows, and -2 moves it back behind them.
    ''' </summary>
    Private ReadOnly HWND_TOPMOST As IntPtr = New IntPtr(-1)
    Private ReadOnly HWND_NOTOPMOST As IntPtr = New IntPtr(-2)

    ''' <summary>
    ''' The order of steps matters. The folder paths are set and created before the IniReader is
    ''' built on Config.INI, and CheckLogs reads MaxLogfile through iniConfig, so it must come after
    ''' it. Logfile and CleanUpLog also depend on sLogFolder being set here.
    ''' </summary>
    Public Sub StartUp()
        sProgramFolder = My.Application.Info.DirectoryPath

        sAppDataFolder = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & System.IO.Path.DirectorySeparatorChar & "VirtualAWOS"
        sRunningDataFolder = sAppDataFolder & System.IO.Path.DirectorySeparatorChar & "Data"
        sLogFolder = sRunningDataFolder & System.IO.Path.DirectorySeparatorChar & "log"
        ApplicationConfigFilename = sAppDataFolder & System.IO.Path.DirectorySeparatorChar & "Config.INI"

        If (Not System.IO.Directory.Exists(sAppDataFolder)) Then System.IO.Directory.CreateDirectory(sAppDataFolder)
        If (Not System.IO.Directory.Exists(sRunningDataFolder)) Then System.IO.Directory.CreateDirectory(sRunningDataFolder)
        If (Not System.IO.Directory.Exists(sLogFolder)) Then System.IO.Directory.CreateDirectory(sLogFolder)

        ' Config.INI lives in the per-user application data folder, so each Windows user gets
        ' separate settings.
        iniConfig = New IniReader(ApplicationConfigFilename)

        FontConverter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(Font))
        ' The first-run unpack runs before log cleanup, so files from the zip are in place before
        ' anything else in startup touches the data folder.
        Check1stTimeRun()
        CheckLogs()
    End Sub

    ''' <summary>
    ''' Returns False for a directory path, because FileInfo.Exists reports only files.
    ''' </summary>
    Public Function FileExists(ByVal FileFullPath As String) As Boolean
        Dim File As FileInfo = New FileInfo(FileFullPath)
        Return File.Exists
    End Function

    Public Function FolderExists(ByVal FolderPath As String) As Boolean
        Dim folder As DirectoryInfo = New DirectoryInfo(FolderPath)
        Return folder.Exists
    End Function

    ''' <summary>
    ''' Copies default data into the per-user folder once. The marker 1stTime.dat is a copy of the
    ''' zip itself. While it exists, nothing is unpacked again; deleting it makes the next start
    ''' re-extract and overwrite every entry.
    ''' </summary>
    Private Sub Check1stTimeRun()
        Dim ZipToUnpack As String = sProgramFolder & System.IO.Path.DirectorySeparatorChar & "1stTime.zip"
        Dim TargetDir As String = sAppDataFolder & System.IO.Path.DirectorySeparatorChar

        ' Marker check comes first, so a repeat start does no zip work even when the zip is
        ' present.
        If System.IO.File.Exists(TargetDir & "1stTime.dat") Then Exit Sub
        If Not System.IO.File.Exists(ZipToUnpack) Then Exit Sub

        ' Each entry is extracted relative to the app data folder, so folders inside the zip (for
        ' example Data\...) recreate the same tree there, replacing existing files without
        ' prompting.
        Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(ZipToUnpack)
            Dim e As Ionic.Zip.ZipEntry
            For Each e In zip
                e.Extract(TargetDir, Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
            Next
        End Using
        ' The marker is written only after every entry extracted; an exception during extraction
        ' leaves no marker, so the unpack is retried on the next start.
        System.IO.File.Copy(ZipToUnpack, TargetDir & "1stTime.dat")
    End Sub

    ''' <summary>
    ''' Keeps at most MaxLogfile daily logs, read from the Default section of Config.INI with 30
    ''' when the key is absent.
    ''' </summary>
    Private Sub CheckLogs()
        Dim MaxLogFile As Integer = iniConfig.ReadInteger("Default", "MaxLogfile", 30)

        CleanUpLog(MaxLogFile)
    End Sub


    ''' <summary>
    ''' Appends one line to the daily log named yyyyMMdd.LOG. Each line carries the executable name
    ''' and the time. Another thread or process may hold the file, so a write that throws is retried
    ''' up to 10 times, 100 ms apart. After the tenth failure the message is dropped without error.
    ''' </summary>
    Public Sub Logfile(ByVal Messaggio As String)
        Dim DirectoryLog As String, FileLog As String, nTry As Integer
        DirectoryLog = sLogFolder
        If Not FolderExists(DirectoryLog) Then System.IO.Directory.CreateDirectory(DirectoryLog)

        ' Because the file name is yyyyMMdd, a plain name sort orders the logs by date, and
        ' CleanUpLog depends on that.
        FileLog = DirectoryLog & System.IO.Path.DirectorySeparatorChar & Format(Now, "yyyyMMdd") & ".LOG"

        For nTry = 1 To 10
            Try
                ' The backslashes make the colons literal, so the time reads HH:mm:ss whatever the
                ' culture's time separator is.
                System.IO.File.AppendAllText(FileLog, System.IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath) & " " & Format(Now, "HH\:mm\:ss") & " " & Messaggio & System.Environment.NewLine)
                Exit For
            Catch ex As Exception
                System.Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Deletes the oldest logs until maxLogs remain. Example: 35 files with maxLogs 30 gives UBound
    ''' 34, so j is 4 and indexes 0 to 4 (five files) go. With maxLogs or fewer files, j is negative
    ''' and the loop does nothing.
    ''' </summary>
    Public Sub CleanUpLog(ByVal maxLogs As Integer)
        Dim DirectoryLog As String, FileLog As String
        Dim Files() As String
        Dim i, j As Long

        DirectoryLog = sLogFolder
        If Not FolderExists(DirectoryLog) Then System.IO.Directory.CreateDirectory(DirectoryLog)

        Files = Directory.GetFiles(DirectoryLog, "*.LOG")
        ' The date-formatted names sort oldest first, which is why the loop starts at index 0.
        Array.Sort(Files)
        FileLog = DirectoryLog & System.IO.Path.DirectorySeparatorChar & Format(Now, "yyyyMMdd") & ".LOG"
        j = UBound(Files) - maxLogs
        For i = 0 To j
            ' Each deletion is noted in today's log before the file is removed. This writes
            ' directly, without Logfile's retry.
            System.IO.File.AppendAllText(FileLog, Format(Now, "HH\:mm\:ss") & " remove log " & System.IO.Path.GetFileName(Files(i)) & System.Environment.NewLine)
            System.IO.File.Delete(Files(i))
        Next
    End Sub

    ''' <summary>
    ''' Splits the path into file name and folder and checks each against its own invalid-character
    ''' list. An input that makes either split throw is rejected.
    ''' </summary>
    Public Function FilenameIsOK(ByVal fileNameAndPath As String) As Boolean
        ' test whether the fileName parameter (including its path) is valid

        ' split up the filename and folder names
        Dim fileName As String
        Dim filepath As String

        Try
            ' the filename.ext
            fileName = Path.GetFileName(fileNameAndPath)
        Catch ex As Exception
            ' invalid filename characters
            Return False
        End Try

        filepath = ""
        Try
            ' the full path to the file's containing folder
            filepath = Path.GetDirectoryName(fileNameAndPath)
        Catch ex As Exception
            ' invalid filename characters
            Return False
        End Try

        ' GetDirectoryName returns Nothing for a root path or a Nothing input, so the value is
        ' turned into an empty string before the Contains calls below.
        If filepath Is Nothing Then filepath = ""

        ' In VB a Nothing string equals "", so a Nothing input reaches this branch and returns
        ' False. Example: "C:\temp\a.txt" splits into "a.txt" and "C:\temp", both are checked, and
        ' the result is True.
        If (fileName = "") And (filepath = "") Then
            Return False
        Else
            ' check for invalid characters
            ' get lists of valid filename and path chars
            Dim chrs() As Char = Path.GetInvalidFileNameChars
            For Each chr As Char In chrs
                If fileName.Contains(chr) Then Return False
            Next chr

            Dim chrs2() As Char = Path.GetInvalidPathChars
            For Each chr As Char In chrs2
                If filepath.Contains(chr) Then Return False
            Next chr

            Return True
        End If
    End Function

    ''' <summary>
    ''' Checks only the file-name character set, so any path separator makes the name invalid.
    ''' </summary>
    Public Function IsValidFileName(ByVal name As String) As Boolean
        ' Return false if anything between brackets is invalid.
        ' Same construct can be used to search for more than one invalid character
        If name Is Nothing Then Return False
        For Each invalidChar As Char In Path.GetInvalidFileNameChars
            Debug.Print(invalidChar)
            ' InStr is 1-based and returns 0 when the character is absent, so any positive value
            ' means a match.
            If InStr(name, invalidChar) > 0 Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Stores form geometry in the INI file named by app_name. Bounds go under
    ''' Geometry.&lt;frm_name&gt;. WindowState goes under the plain Geometry section, which every
    ''' form shares, so the last form saved decides it. On Error Resume Next skips any write that
    ''' fails and keeps going.
    ''' </summary>
    Public Sub SavePosition(ByVal frm As Windows.Forms.Form, ByVal app_name As String, ByVal frm_name As String)
        On Error Resume Next

        Dim ini As New IniReader(app_name)

        ini.Write("Geometry", "WindowState", CInt(frm.WindowState()))
        ' When the form is minimized or maximized, its live bounds are not the ones to restore, so
        ' RestoreBounds (its normal-state rectangle) is saved instead.
        If frm.WindowState = FormWindowState.Normal Then
            ini.Write("Geometry." & frm_name, "Left", frm.Left)
            ini.Write("Geometry." & frm_name, "Top", frm.Top)
            ini.Write("Geometry." & frm_name, "Width", frm.Width)
            ini.Write("Geometry." & frm_name, "Height", frm.Height)
        Else
            ini.Write("Geometry." & frm_name, "Left", frm.RestoreBounds.Left)
            ini.Write("Geometry." & frm_name, "Top", frm.RestoreBounds.Top)
            ini.Write("Geometry." & frm_name, "Width", frm.RestoreBounds.Width)
            ini.Write("Geometry." & frm_name, "Height", frm.RestoreBounds.Height)
        End If

        ini = Nothing
    End Sub

    ''' <summary>
    ''' Reads back what SavePosition wrote. Each default is the form's current RestoreBounds, so
    ''' missing keys leave the form where it is. With bSize False only the location is restored.
    ''' </summary>
    Public Sub RestorePosition(ByVal frm As Windows.Forms.Form, ByVal app_name As String, ByVal frm_name As String, Optional ByVal bSize As Boolean = False)
        On Error Resume Next

        Dim ini As New IniReader(app_name)
        If bSize Then
            frm.SetBounds(ini.ReadInteger("Geometry." & frm_name, "Left", frm.RestoreBounds.Left), _
                          ini.ReadInteger("Geometry." & frm_name, "Top", frm.RestoreBounds.Top), _
                          ini.ReadInteger("Geometry." & frm_name, "Width", frm.RestoreBounds.Width), _
                          ini.ReadInteger("Geometry." & frm_name, "Height", frm.RestoreBounds.Height))
        Else
            frm.Location = New System.Drawing.Point(ini.ReadInteger("Geometry." & frm_name, "Left", frm.RestoreBounds.Left), _
                                                    ini.ReadInteger("Geometry." & frm_name, "Top", frm.RestoreBounds.Top))
        End If
        ' WindowState is applied after the bounds, so a form restored as maximized still returns
        ' to the saved normal rectangle when the user un-maximizes it.
        frm.WindowState = ini.ReadInteger("Geometry", "WindowState", frm.WindowState)

        ini = Nothing
    End Sub

    ''' <summary>
    ''' The caller owns the returned bitmap and must dispose it. With preserveAspectRatio the
    ''' smaller scale factor is used, so the result fits inside size. Example: 400x200 into 100x100
    ''' gives factors 0.25 and 0.5; 0.25 wins, so the result is 100x50.
    ''' </summary>
    Public Function ResizeImage(ByVal image As System.Drawing.Image, ByVal size As System.Drawing.Size, Optional ByVal preserveAspectRatio As Boolean = True) As System.Drawing.Image
        Dim newWidth As Integer
        Dim newHeight As Integer
        If preserveAspectRatio Then
            Dim originalWidth As Integer = image.Width
            Dim originalHeight As Integer = image.Height
            Dim percentWidth As Single = CSng(size.Width) / CSng(originalWidth)
            Dim percentHeight As Single = CSng(size.Height) / CSng(originalHeight)
            Dim percent As Single = If(percentHeight < percentWidth, percentHeight, percentWidth)
            newWidth = CInt((originalWidth * percent))
            newHeight = CInt((originalHeight * percent))
        Else
            newWidth = size.Width
            newHeight = size.Height
        End If
        ' The new bitmap is exactly the computed size, so with aspect preserved one side can be
        ' smaller than requested; no padding is added.
        Dim newImage As System.Drawing.Image = New Bitmap(newWidth, newHeight)
        Using graphicsHandle As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(newImage)
            graphicsHandle.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
            graphicsHandle.DrawImage(image, 0, 0, newWidth, newHeight)
        End Using
        Return newImage
    End Function

    ''' <summary>
    ''' Finds a GDI+ encoder by exact, case-sensitive MIME type such as "image/jpeg", and returns
    ''' Nothing when no installed encoder matches.
    ''' </summary>
    Public Function GetEncoderInfo(ByVal mimeType As String) As System.Drawing.Imaging.ImageCodecInfo
        Dim j As Integer
        Dim encoders() As System.Drawing.Imaging.ImageCodecInfo
        encoders = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Splits text into lines of at most maxLineLength characters, breaking after the last space in
    ''' reach. A word longer than the limit is cut at the limit. Example with limit 8: "hello world
    ''' foo" gives "hello", "world", "foo". An empty string gives one empty line.
    ''' </summary>
    Public Function WordWrap(ByVal text As String, _
                                ByVal maxLineLength As Integer) As List(Of String)

        Dim list As New List(Of String)()
        Dim NewLineLocation As Integer
        Dim i As Integer = 0
        Dim TrimChars() As Char = {" "c}

        ' Each pass takes text from i up to NewLineLocation and trims only spaces. The loop runs
        ' at least once, which is why empty input still yields one entry.
        Do
            ' Test for short string
            If (i + maxLineLength) > text.Length Then
                NewLineLocation = text.Length
            Else
                ' Find the closest white space to break at
                NewLineLocation = text.LastIndexOf(" ", _
                    Math.Min(text.Length - 1, i + maxLineLength)) + 1

            End If

            ' If no whitespace found, break at maxLineLength
            If NewLineLocation <= i Then
                ' LastIndexOf returned -1 (giving 0) or a space before i, so there is no usable
                ' break. Cutting at i + maxLineLength keeps the loop moving. Example: "abcdefghij"
                ' with limit 4 gives "abcd", "efgh", "ij".
                NewLineLocation = Math.Min(i + maxLineLength, _
                    text.Length)
            End If

            ' Extract from string, Trim, and add to list
            list.Add(text.Substring(i, NewLineLocation - i).Trim(TrimChars))
            i = NewLineLocation
        Loop While NewLineLocation < text.Length

        Return list
    End Function

    ''' <summary>
    ''' Returns the trailing whole words of text once their combined length, counted with a trailing
    ''' space each, reaches maxLineLength. Example: "one two three" with 6 takes "three " (6
    ''' characters), stops, and returns "three". A single-word text is returned whole even if it is
    ''' longer.
    ''' </summary>
    Public Function GetEndOfString(ByVal text As String, _
                                    ByVal maxLineLength As Integer) As String
        Dim i As Integer
        Dim aryWrdText() As String = text.Split(New [Char]() {" "c})
        Dim sRet As String = ""
        ' A text with no space is returned unchanged, and the loop below is never entered.
        If aryWrdText.Count = 1 Then Return aryWrdText(0)
        i = aryWrdText.Count - 1
        ' Words are prepended from the end, so the result keeps their original order. The check
        ' against i stops the loop once every word has been used.
        Do While sRet.Length < maxLineLength
            sRet = aryWrdText(i) & " " & sRet
            i -= 1
            If i < 0 Then Exit Do
        Loop
        sRet = sRet.Trim

        Return sRet
    End Function

    ''' <summary>
    ''' Changes only the window's topmost state. The NOMOVE and NOSIZE flags make the zero
    ''' coordinates and sizes irrelevant, and the Boolean result of SetWindowPos is not checked.
    ''' </summary>
    Public Sub MakeTopMost(ByVal xHandle As IntPtr, ByVal TopMost As Boolean)
        If TopMost Then
            SetWindowPos(xHandle, _
                                HWND_TOPMOST, _
                                0, 0, 0, 0, _
                                SWP_NOMOVE Or SWP_NOSIZE)
        Else
            SetWindowPos(xHandle, _
                                HWND_NOTOPMOST, _
                                0, 0, 0, 0, _
                                SWP_NOMOVE Or SWP_NOSIZE)
        End If
    End Sub

    ''' <summary>
    ''' Like Left, but length is clamped to the string's length, so asking for more characters
    ''' returns the whole string.
    ''' </summary>
    Function LeftS(ByVal [string] As String, ByVal length As Integer) As String
        If (length > [string].Length) Then
            length = [string].Length
        End If
        Return [string].Substring(0, length)
    End Function

    ''' <summary>
    ''' Takes the last length characters, clamped the same way as LeftS.
    ''' </summary>
    Function RightS(ByVal [string] As String, ByVal length As Integer) As String
        If (length > [string].Length) Then
            length = [string].Length
        End If
        Return [string].Substring([string].Length - length, length)
    End Function

    ''' <summary>
    ''' Writes the font in invariant-culture form, so a stored string reads back the same under any
    ''' regional settings; StringToFont is the reverse.
    ''' </summary>
    Public Function FontToString(ByVal font As Font) As String
        Dim converter As System.ComponentModel.TypeConverter
        Dim sRet As String
        converter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(System.Drawing.Font))

        sRet = converter.ConvertToInvariantString(font)
        converter = Nothing
        Return sRet
    End Function

    ''' <summary>
    ''' Any parse failure, whether malformed text or an unknown form, falls back to Tahoma 10
    ''' instead of throwing.
    ''' </summary>
    Public Function StringToFont(ByVal str As String) As Font
        'Create a new Font and return it to the caller.
        Dim f As Font
        Try
            'Test for a bad string or one from a previous version.
            Dim converter As System.ComponentModel.TypeConverter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(System.Drawing.Font))
            f = CType(converter.ConvertFromInvariantString(str), Font)
            converter = Nothing
        Catch ex As Exception
            f = New Font("Tahoma", 10)
        End Try

        Return f
    End Function

    ''' <summary>
    ''' Meant to be called from the control's Paint handler with that event's arguments. It builds a
    ''' rounded rectangle from four corner arcs going clockwise from the top-left, draws a 2-pixel
    ''' black border along it, and clips the control to the same shape.
    ''' </summary>
    Public Sub MakeRound(ByVal vObject As Control, ByVal e As PaintEventArgs, Optional ByVal radius As Integer = 8)
        Dim objPath As New System.Drawing.Drawing2D.GraphicsPath()
        ' Each arc's bounding square is radius pixels on a side, so the visible corner radius is
        ' half the parameter.
        objPath.AddArc(New Rectangle(0, 0, radius, radius), 180, 90) ' radius is the width of the arc
        objPath.AddArc(New Rectangle(vObject.Width - radius, 0, radius, radius), -90, 90) ' radius is the width of the arc
        objPath.AddArc(New Rectangle(vObject.Width - radius, vObject.Height - radius, radius, radius), 0, 90) ' radius is the width of the arc
        objPath.AddArc(New Rectangle(0, vObject.Height - radius, radius, radius), 90, 90) ' radius is the width of the arc
        objPath.CloseFigure()
        Dim edgePen As New Pen(Color.Black, 2)
        e.Graphics.DrawPath(edgePen, objPath)
        edgePen.Dispose()
        ' The control is clipped to the path. Because this runs on each paint, the clip follows
        ' size changes; the region it replaces is released.
        Dim oldRegion As Region = vObject.Region
        vObject.Region = New Region(objPath)
        If oldRegion IsNot Nothing Then oldRegion.Dispose()
        objPath.Dispose()
    End Sub


    ''' <summary>
    ''' Adds the same amount to each channel, where percent is a share of 255 using integer
    ''' division. Example: 20 gives 5100 \ 100 = 51, so (100,200,230) becomes (151,251,255) after
    ''' clamping. The result is always opaque.
    ''' </summary>
    Public Function GetLighterColor(ByVal color As Color, ByVal percent As Integer) As Color
        Dim r As Integer
        Dim g As Integer
        Dim b As Integer
        ' The catch below covers a negative percent pushing a channel under 0, which FromArgb
        ' rejects; the original color is then returned.
        Dim p = percent * 255 \ 100

        r = color.R + p
        g = color.G + p
        b = color.B + p
        r = CInt(IIf(r > 255, 255, r))
        g = CInt(IIf(g > 255, 255, g))
        b = CInt(IIf(b > 255, 255, b))
        Try
            Return Color.FromArgb(r, g, b)
        Catch ex As Exception
            Return color
        End Try
    End Function

    ''' <summary>
    ''' Mirror of GetLighterColor: the same amount is taken from each channel, and each is clamped
    ''' at 0. Example: 20 percent turns (100,40,10) into (49,0,0).
    ''' </summary>
    Public Function GetDarkerColor(ByVal color As Color, ByVal percent As Integer) As Color
        Dim r As Integer
        Dim g As Integer
        Dim b As Integer
        Dim p = percent * 255 \ 100

        r = color.R - p
        g = color.G - p
        b = color.B - p
        r = CInt(IIf(r < 0, 0, r))
        g = CInt(IIf(g < 0, 0, g))
        b = CInt(IIf(b < 0, 0, b))
        Try
            Return Color.FromArgb(r, g, b)
        Catch ex As Exception
            Return color
        End Try
    End Function

    ''' <summary>
    ''' Reads every pixel with GetPixel and returns the integer mean of each of R, G and B, ignoring
    ''' alpha. Example: a 2x1 bitmap with (0,0,0) and (255,255,255) gives 255 \ 2 = 127 per channel.
    ''' </summary>
    Public Function getAverageColor(ByVal bmp As Bitmap) As Color
        Dim totR As Integer = 0
        Dim totG As Integer = 0
        Dim totB As Integer = 0
        Dim curPixel As Color
        For x As Integer = 0 To bmp.Width - 1
            For y As Integer = 0 To bmp.Height - 1
                curPixel = bmp.GetPixel(x, y)
                totR += curPixel.R
                totG += curPixel.G
                totB += curPixel.B
            Next
        Next
        Dim count As Integer = bmp.Height * bmp.Width
        Dim avgR As Integer = totR \ count
        Dim avgG As Integer = totG \ count
        Dim avgB As Integer = totB \ count
        Return System.Drawing.Color.FromArgb(avgR, avgG, avgB)
    End Function

    ''' <summary>
    ''' Rebuilds AIRPORTS.TXT from an external list. A path containing "wpnavapt.txt" is read as
    ''' fixed-column runway lines; anything else as pipe-delimited A and R records. Returns True and
    ''' shows a count only when at least one airport was found. LoadAirports must run afterwards for
    ''' aryApts to see the result.
    ''' </summary>
    Public Function ImportAirports(ByVal sFile As String) As Boolean
        Dim filename As String, s As Object
        Dim wordArray As Char(), tab() As String
        Dim i, k As Integer
        Dim strLine As String
        Dim aryRet() As String
        Dim AprSB As System.Text.StringBuilder
        Dim ary() As String
        filename = sAppDataFolder & System.IO.Path.DirectorySeparatorChar & "AIRPORTS.TXT"

        ' The comparison ignores case, so reading and overwriting the same AIRPORTS.TXT is refused
        ' in any spelling.
        If filename.ToLower = sFile.ToLower Then
            MessageBox.Show("You cannot Import from configuration file " & vbCrLf & vbLf & _
                                    sFile, sApplicationName & " Import Airport")
            Return False
        End If
        If Not File.Exists(sFile) Then Return False

        Dim airportsHashTable As New Hashtable
        Dim a, actualAirport As AirportType
        ' Each line of this format is one runway. Consecutive lines with the same ICAO are merged
        ' into one airport, so all of an airport's lines must be adjacent; an ICAO that reappears
        ' after another airport makes Hashtable.Add throw.
        If sFile.ToLower.IndexOf("wpnavapt.txt") > 0 Then
            ' Flightsim  WPNAVAPT.TXT
            Dim lines As List(Of String)
            Dim ApStruct() As String
            Dim CurrentLine As String

            lines = New List(Of String)(File.ReadAllLines(sFile))
            lines.RemoveAll(AddressOf isEmptyLine)
            lines.RemoveAll(AddressOf isCommentLine)
            ' Byte 1-24 > Airport name
            ' Byte 25-28 > Airport code
            ' Byte 40-48 > Latitude
            ' Byte 50-58 > Longitude
            ' Byte 70-74 > Height
            For i = 0 To lines.Count - 1
                ' The Substring offsets need every non-comment line to be at least 74 characters;
                ' a shorter line throws.
                ReDim ApStruct(5)
                CurrentLine = lines(i)
                ApStruct(0) = CurrentLine.Substring(24, 4)
                ApStruct(1) = CurrentLine.Substring(0, 24).Trim
                ApStruct(2) = CurrentLine.Substring(39, 9).Trim
                ApStruct(3) = CurrentLine.Substring(49, 9).Trim
                ApStruct(4) = CurrentLine.Substring(69, 5).Trim
                ApStruct(5) = CurrentLine.Substring(28, 3).Trim
                ' On the first line actualAirport.ICAO is Nothing, so the first airport always
                ' takes the Else branch, and nothing is added until a second ICAO appears.
                If actualAirport.ICAO = ApStruct(0) Then
                    actualAirport.Data &= ApStruct(5) & ":" & Val(ApStruct(4)).ToString & ","
                Else
                    If Not IsNothing(actualAirport.ICAO) Then
                        airportsHashTable.Add(actualAirport.ICAO, actualAirport)
                    End If
                    actualAirport = New AirportType
                    With actualAirport
                        .ICAO = ApStruct(0)
                        .Name = ApStruct(1)
                        .Latitude = Val(ApStruct(2))
                        .Longitude = Val(ApStruct(3))
                        .Data = ApStruct(5) & ":" & Val(ApStruct(4)).ToString & ","
                    End With
                End If
            Next
            ' The last airport in the file is still pending after the loop and is added here.
            If Not IsNothing(actualAirport.ICAO) Then
                airportsHashTable.Add(actualAirport.ICAO, actualAirport)
            End If

        Else
            ' VirtualAWOS 2.0
            Dim lines As List(Of String)
            ' Airports arrive as an A line followed by its R lines. The pending airport is built
            ' in AprSB and stored when the next A line or the end of the file is reached.
            lines = New List(Of String)(File.ReadAllLines(sFile))
            lines.RemoveAll(AddressOf isEmptyLine)

            AprSB = New System.Text.StringBuilder
            For i = 0 To lines.Count - 1
                strLine = lines(i)
                wordArray = New Char() {"|"c}
                aryRet = strLine.Split(wordArray)
                Select Case aryRet(0)
                    Case "A"
                        If Not AprSB.ToString = "" Then
                            ary = AprSB.ToString.Split(wordArray)
                            a = New AirportType
                            a.ICAO = ary(0)
                            a.Name = ary(1)
                            ' Coordinates in this format are integers in millionths of a degree.
                            ' Example: "52308601" / 1000000 gives 52.308601.
                            a.Latitude = Val(ary(2) / 1000000)
                            a.Longitude = Val(ary(3) / 1000000)
                            a.Data = ary(4)
                            airportsHashTable.Add(a.ICAO, a)
                        End If
                        ' The buffer starts with ICAO|Name|Lat|Lon|; the R lines then fill the
                        ' fifth field with comma-terminated runway pairs, which becomes Data.
                        AprSB = Nothing
                        AprSB = New System.Text.StringBuilder
                        AprSB.Append(aryRet(1) & "|" & aryRet(2) & "|" & aryRet(3) & "|" & aryRet(4) & "|")
                    Case "R"
                        ' Runway: Code | RunwayNumber | RunwayLength | Magnetic Orientation | IAS Adjustement | Dummy1 | Dummy2 | Dummy3 | Height AGL | Minimum Atis interval
                        AprSB.Append(aryRet(1) & ":" & aryRet(9) & ",")
                End Select
            Next
            If Not AprSB.ToString = "" Then
                ary = AprSB.ToString.Split(wordArray)
                a = New AirportType
                a.ICAO = ary(0)
                a.Name = ary(1)
                a.Latitude = Val(ary(2) / 1000000)
                a.Longitude = Val(ary(3) / 1000000)
                a.Data = ary(4)
                airportsHashTable.Add(a.ICAO, a)
            End If
        End If

        ' Every airport becomes ICAO|Name|Lat|Lon|Data|. Commas in the coordinates become dots, so
        ' LoadAirports' Val parse works whatever the culture's decimal separator. The lines are
        ' sorted before writing, so the file is in ICAO order.
        If airportsHashTable.Count > 0 Then
            ReDim tab(airportsHashTable.Count - 1)
            k = 0
            For Each s In airportsHashTable
                actualAirport = s.value
                tab(k) = actualAirport.ICAO & "|" & actualAirport.Name & "|" & actualAirport.Latitude.ToString.Replace(",", ".") & "|" & actualAirport.Longitude.ToString.Replace(",", ".") & "|" & actualAirport.Data & "|"
                k += 1
            Next
            Array.Sort(tab)
            System.IO.File.WriteAllLines(filename, tab)

            Erase tab
            MessageBox.Show("Imported " & airportsHashTable.Count.ToString & " airports from " & vbCrLf & vbLf & _
                sFile, sApplicationName & " Import Airport")
            Return True
        End If
        airportsHashTable = Nothing
        Return False
    End Function

    ''' <summary>
    ''' Replaces aryApts with AIRPORTS.TXT keyed by ICAO. A missing file leaves an empty table
    ''' rather than Nothing. A duplicate ICAO makes Hashtable.Add throw partway through.
    ''' </summary>
    Public Sub LoadAirports()
        Dim filename As String, fileContents() As String, s As AirportType
        Dim wordArray As Char(), stringContents As String
        Dim i As Integer
        filename = sAppDataFolder & System.IO.Path.DirectorySeparatorChar & "AIRPORTS.TXT"
        aryApts = New Hashtable
        If Not File.Exists(filename) Then Exit Sub
        Dim lines As List(Of String)
        lines = New List(Of String)(File.ReadAllLines(filename))
        lines.RemoveAll(AddressOf isEmptyLine)
        stringContents = ""
        For i = 0 To lines.Count - 1
            stringContents = lines(i)
            wordArray = New Char() {"|"c}
            fileContents = stringContents.Split(wordArray)
            With s
                .ICAO = fileContents(0)
                .Name = fileContents(1)
                ' Val stops at a comma, so this magnitude test uses only the integer part. Values
                ' under 200 are taken as degrees; larger ones as millionths of a degree. Example:
                ' "52308601" becomes 52.308601, while "52.3086" is kept as is.
                If Math.Abs(Val(fileContents(2))) < 200 Then
                    .Latitude = Val(fileContents(2).Replace(",", "."))
                    .Longitude = Val(fileContents(3).Replace(",", "."))
                Else
                    .Latitude = Val(fileContents(2).Replace(",", ".")) / 1000000
                    .Longitude = Val(fileContents(3).Replace(",", ".")) / 1000000
                End If
                .Data = fileContents(4)
            End With
            ' Adding boxes a copy of the structure, so reusing s on the next line does not change
            ' entries already stored.
            aryApts.Add(s.ICAO, s)
            stringContents = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Loads TAB_TATL.TXT into aryTATL keyed by ICAO prefix, with rows as
    ''' ICAOFilter|TA|TL|Code|Note. When the same prefix appears twice, the first row is kept and
    ''' later ones are dropped without error.
    ''' </summary>
    Public Sub LoadTATL()
        Dim filename As String, s As AirportTATL, fileLine As String
        Dim tab As String()
        Dim wordArray As Char(), errMsg As Exception
        Dim i As Integer
        filename = sAppDataFolder & System.IO.Path.DirectorySeparatorChar & "TAB_TATL.TXT"
        Dim sb As System.Text.StringBuilder, nKey As String
        aryTATL = New Hashtable
        If Not File.Exists(filename) Then Exit Sub
        Dim lines As List(Of String)
        lines = New List(Of String)(File.ReadAllLines(filename))
        lines.RemoveAll(AddressOf isEmptyLine)

        sb = New Text.StringBuilder
        For i = 0 To lines.Count - 1
            ' The four extra pipes give every line at least five fields, so indexes 0 to 4 always
            ' exist and missing trailing fields read as "". Val("") is 0, so a blank TL counts as
            ' "not fixed" for GetTL, while a blank TA gives a fixed TA of 0.
            fileLine = lines(i) & "||||"
            wordArray = New Char() {"|"c}
            tab = fileLine.Split(wordArray)
            With s
                .ICAOFilter = tab(0)
                .FixedTA = Val(tab(1))
                .FixedTL = Val(tab(2))
                .CalculationCode = tab(3)
                ' After the padding above this test is always true; a line with no note gets "".
                If tab.Length > 4 Then
                    .Note = tab(4)
                Else
                    .Note = ""
                End If
            End With
            nKey = s.ICAOFilter
            Try : aryTATL.Add(nKey, s) : Catch errMsg : End Try
        Next
    End Sub

    ''' <summary>
    ''' Returns the first line of the file whose first space-separated token equals sApt exactly,
    ''' including case. When the file is missing, has no such line, or fails to read on all 10 tries
    ''' (100 ms apart), the result is "&lt;sApt&gt; NIL".
    ''' </summary>
    Public Function GetMetar(ByVal sApt As String) As String
        Dim ret As String = sApt & " NIL", strLine As String, ary() As String
        Dim nTry As Integer, lstContent As List(Of String), i As Integer
        If IO.File.Exists(NetworkWhazzupfile) Then
            For nTry = 1 To 10
                Try
                    lstContent = New List(Of String)(IO.File.ReadAllLines(NetworkWhazzupfile))
                    lstContent.RemoveAll(AddressOf isEmptyLine)
                    For i = 0 To lstContent.Count - 1
                        strLine = lstContent(i)
                        ary = strLine.Split(New [Char]() {" "c})
                        ' Only the first match is used, so a code listed twice returns its earlier
                        ' line.
                        If ary(0) = sApt Then
                            ret = lstContent(i)
                            Exit For
                        End If
                    Next
                    Exit For
                Catch ex As Exception
                    System.Threading.Thread.Sleep(100)
                End Try
            Next
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Looks for the longest prefix of sApt in aryTATL: "EHAM" tries "EHAM", "EHA", "EH", then "E".
    ''' The search stops at the first prefix found, even if its FixedTA is -1. Returns -1 when there
    ''' is no table, no match, or no fixed value.
    ''' </summary>
    Public Function GetTA(ByVal sApt As String, ByVal QNH As Integer) As Long
        Dim s As AirportTATL = Nothing, nRet As Long = -1, SubAirport As String, i As Integer
        If IsNothing(aryTATL) Then Return nRet
        For i = sApt.Length To 1 Step -1
            SubAirport = sApt.Substring(0, i)
            If aryTATL.ContainsKey(SubAirport) Then
                s = aryTATL.Item(SubAirport)
                If Not s.FixedTA = -1 Then
                    nRet = s.FixedTA
                End If
                Exit For
            End If
        Next
        Return nRet
    End Function

    ''' <summary>
    ''' Finds the longest matching prefix as GetTA does. A FixedTL other than -1 or 0 is returned as
    ''' is; otherwise the level comes from a QNH band table or formula chosen by CalculationCode. An
    ''' unknown code, or a QNH outside every band, leaves -1. Values are in hundreds of feet.
    ''' </summary>
    Public Function GetTL(ByVal sApt As String, ByVal TA As Long, ByVal QNH As Single) As Integer
        Dim s As AirportTATL = Nothing, nRet As Integer = -1, SubAirport As String, i As Integer
        Dim sCode As String, tmp1 As Single, t0 As Integer, dTA As Single

        If IsNothing(aryTATL) Then Return nRet
        For i = sApt.Length To 1 Step -1
            SubAirport = sApt.Substring(0, i)
            If aryTATL.ContainsKey(SubAirport) Then
                s = aryTATL.Item(SubAirport)
                ' Both -1 and 0 mean "compute", which covers rows whose TL field was blank and so
                ' became 0 through Val.
                If Not (s.FixedTL = -1) And Not (s.FixedTL = 0) Then
                    nRet = s.FixedTL
                Else
                    sCode = s.CalculationCode
                    Select Case sCode
                        Case "NL" ' Nederland, Dordrecht
                            ' The level rises 26.4 ft for each hPa below 1013 and keeps 1000 ft
                            ' above TA, rounded in steps of FL5. Example: QNH 1003 with TA 3000
                            ' gives 3000 + 264 + 1000 = 4264, then Int(4763.99 / 500) * 5 = 45.
                            tmp1 = 1013 - QNH
                            dTA = (tmp1 * 26.4) + TA + 1000
                            nRet = (Int((dTA + 499.99) / 100 / 5)) * 5
                        Case "AT" ' Wien
                            ' Assigning the Double TA / 100 to the Integer result rounds it.
                            ' Example: TA 5000 with QNH 1020 gives 50 + 10 = 60.
                            Select Case QNH
                                Case Is >= 1051 : nRet = TA / 100
                                Case 1014 To 1050 : nRet = TA / 100 + 10
                                Case 978 To 1013 : nRet = TA / 100 + 20
                                Case Is <= 977 : nRet = TA / 100 + 30
                            End Select
                        ' These codes ignore TA and take a fixed level per QNH band. Example: "DK"
                        ' with QNH 1000 gives 50.
                        Case "DK" ' Brussel, Kopenhagen, Munchen
                            Select Case QNH
                                Case Is >= 1051 : nRet = 30
                                Case 1014 To 1050 : nRet = 40
                                Case 978 To 1013 : nRet = 50
                                Case 943 To 977 : nRet = 60
                                Case Is < 943 : nRet = 70
                            End Select
                        ' All four bands use the same formula, so QNH has no effect here. Example:
                        ' TA 5000 gives Int(5300 / 500) = 10, so 10 * 5 + 10 = 60.
                        Case "MO" ' Moscow
                            Select Case QNH
                                Case Is >= 1013 : nRet = Int((TA + 300) / 500) * 5 + 10
                                Case 995 To 1013 : nRet = Int((TA + 300) / 500) * 5 + 10
                                Case 977 To 994 : nRet = Int((TA + 300) / 500) * 5 + 10
                                Case Is < 977 : nRet = Int((TA + 300) / 500) * 5 + 10
                            End Select
                        Case "CZ" ' Praha
                            Select Case QNH
                                Case Is >= 1051 : nRet = 40
                                Case 1014 To 1050 : nRet = 50
                                Case 978 To 1013 : nRet = 60
                                Case Is <= 977 : nRet = 70
                            End Select
                        Case "EL" ' Athen (Helleniko)
                            Select Case QNH
                                Case Is >= 1035 : nRet = 45
                                Case 1015 To 1034 : nRet = 50
                                Case 1000 To 1014 : nRet = 55
                                Case 980 To 999 : nRet = 60
                                Case 960 To 979 : nRet = 65
                                Case Is < 960 : nRet = 70
                            End Select
                        Case "BE2" ' Barcelona
                            Select Case QNH
                                Case Is > 1030 : nRet = 45
                                Case 1013 To 1030 : nRet = 50
                                Case 995 To 1012 : nRet = 55
                                Case Is <= 994 : nRet = 60
                            End Select
                        Case "BE" ' Berlin
                            Select Case QNH
                                Case Is > 1030 : nRet = 40
                                Case 1013 To 1030 : nRet = 45
                                Case 995 To 1012 : nRet = 50
                                Case Is <= 994 : nRet = 55
                            End Select
                        Case "BY" ' London
                            If QNH > 977 Then
                                nRet = 50
                            Else
                                nRet = 60
                            End If
                        Case "DE" ' Rotterdam
                            If QNH >= 1014 Then
                                nRet = 60
                            Else
                                nRet = 70
                            End If
                        Case "SK" ' Kopenhagen (Kastrup)
                            ' A TA of exactly 100 returns 100 before QNH is looked at.
                            If TA = 100 Then
                                nRet = 100
                            ElseIf QNH >= 1014 Then
                                nRet = 80
                            Else
                                nRet = 90
                            End If
                        ' The band limits have decimals, so a QNH that is a Single is compared
                        ' against fractional bounds. Example: 1013.0 falls in 995.1 To 1013.2, so
                        ' the level is TA / 100 + 15.
                        Case "ES", "GR", "SC" ' Helsinki, Barcelona (?)
                            Select Case QNH
                                Case 942.2 To 959.4 : nRet = TA / 100 + 30
                                Case 959.5 To 977.1 : nRet = TA / 100 + 25
                                Case 977.2 To 995 : nRet = TA / 100 + 20
                                Case 995.1 To 1013.2 : nRet = TA / 100 + 15
                                Case 1013.3 To 1031.6 : nRet = TA / 100 + 10
                                Case 1031.7 To 1050 : nRet = TA / 100 + 5
                            End Select
                        ' Select Case takes the first branch that matches, so boundary values
                        ' listed twice (942, 977) use the earlier branch: QNH 977 gives TA / 100 +
                        ' 25.
                        Case "PT", "IN", "NO", "SA" ' Warshau, Milano + Rom, Oslo'
                            If TA > 7000 Then
                                ' Above TA 7000 QNH is ignored and the level goes to the next
                                ' multiple of 10. With an integer-division operand rounded first,
                                ' TA 8000 gives (80 + 5) \ 10 = 8, so the level is 90.
                                t0 = (TA / 100 + 5) \ 10
                                nRet = (t0 + 1) * 10
                            Else
                                Select Case QNH
                                    Case Is <= 942 : nRet = TA / 100 + 35
                                    Case 942 To 959 : nRet = TA / 100 + 30
                                    Case 960 To 977 : nRet = TA / 100 + 25
                                    Case 977 To 995 : nRet = TA / 100 + 20
                                    Case 996 To 1013 : nRet = TA / 100 + 15
                                    Case 1014 To 1031 : nRet = TA / 100 + 10
                                    Case 1032 To 1050 : nRet = TA / 100 + 5
                                    Case Is > 1050 : nRet = TA / 100
                                End Select
                            End If
                        Case "BR" ' Brussel 
                            Select Case QNH
                                Case 942.2 To 959.4 : nRet = TA / 100 + 25
                                Case 959.5 To 977.1 : nRet = TA / 100 + 20
                                Case 977.2 To 995 : nRet = TA / 100 + 15
                                Case 995.1 To 1013.2 : nRet = TA / 100 + 10
                                Case 1013.3 To 1031.6 : nRet = TA / 100 + 5
                                Case 1031.7 To 1050 : nRet = TA / 100
                            End Select
                        ' The level adds 28 ft per hPa below 1013 and rounds up to a multiple of
                        ' FL10. Example: QNH 1003 with TA 5000 gives 5280, then Int(6279.99 /
                        ' 1000) * 10 = 60.
                        Case "FR" ' Freiburg
                            tmp1 = 1013 - QNH
                            tmp1 = tmp1 * 28 + TA
                            nRet = (Int((tmp1 + 999.99) / 100 / 10)) * 10
                        ' Madrid's levels ignore TA: 180 at QNH above 1012, rising by 5 for each
                        ' lower band down to 210.
                        Case "MD" ' Madrid
                            Select Case QNH
                                Case Is > 1012 : nRet = 180
                                Case 996 To 1012 : nRet = 185
                                Case 979 To 995 : nRet = 190
                                Case 962 To 978 : nRet = 195
                                Case 945 To 961 : nRet = 200
                                Case 928 To 944 : nRet = 205
                                Case Is < 928 : nRet = 210
                            End Select
                        ' This table can go below TA / 100. Example: TA 5000 with QNH 1040 gives
                        ' 45.
                        Case "GB", "SE" ' Stockholm
                            Select Case QNH
                                Case Is > 1031 : nRet = TA / 100 - 5
                                Case 1014 To 1031 : nRet = TA / 100
                                Case 996 To 1013 : nRet = TA / 100 + 5
                                Case 978 To 995 : nRet = TA / 100 + 10
                                Case 960 To 977 : nRet = TA / 100 + 15
                                Case Is < 960 : nRet = TA / 100 + 20
                            End Select
                        Case "IT", "EI", "VE" ' Dublin
                            Select Case QNH
                                Case Is > 1012 : nRet = TA / 100 + 10
                                Case 995 To 1012 : nRet = TA / 100 + 15
                                Case 977 To 994 : nRet = TA / 100 + 20
                                Case Is < 977 : nRet = TA / 100 + 25
                            End Select
                        Case "RO" ' Bucharest
                            Select Case QNH
                                Case Is >= 1032 : nRet = TA / 100 + 5
                                Case 1013 To 1031 : nRet = TA / 100 + 10
                                Case 995 To 1012 : nRet = TA / 100 + 15
                                Case Is <= 994 : nRet = TA / 100 + 20
                            End Select
                        Case "HU"  ' Budapest
                            Select Case QNH
                                Case Is >= 1013 : nRet = 100
                                Case 977 To 1012 : nRet = 110
                                Case Is < 977 : nRet = 120
                            End Select
                    End Select
                End If
                Exit For
            End If
        Next
        Return nRet
    End Function

    ''' <summary>
    ''' Used with List.RemoveAll; lines that are only whitespace count as empty.
    ''' </summary>
    Private Function isEmptyLine(ByVal s As String) As Boolean
        Return s.Trim = String.Empty
    End Function

    ''' <summary>
    ''' Lines whose first non-space character is a semicolon are treated as comments; only the
    ''' WPNAVAPT import removes them.
    ''' </summary>
    Private Function isCommentLine(ByVal s As String) As Boolean
        Return s.Trim.StartsWith(";")
    End Function
    ''' <summary>
    ''' Returns the ICAO codes in the hashtable's own order, which is not sorted. aryApts must
    ''' already be loaded; an empty table gives a zero-length array.
    ''' </summary>
    Public Function AirportList() As Array
        ' Declaring an upper bound of Count - 1 is -1 for an empty table, which gives a
        ' zero-length array and not an error.
        Dim aryRet(aryApts.Count - 1) As String
        Try
            aryApts.Keys.CopyTo(aryRet, 0)
        Catch errMsg As Exception
        End Try
        Return aryRet
    End Function

    ''' <summary>
    ''' Finds the largest whole-point size of the label's font family, up to 100, at which the text
    ''' fits the label's display area less 3 pixels each way. The label gets a new font of that
    ''' size; empty text leaves the font unchanged.
    ''' </summary>
    Public Sub ResizeLabel(ByVal lblSample As Label)

        ' ONLY Proportional fonts OK

        Dim txtString As String = lblSample.Text
        Dim FontSizeInPoints As Integer
        Dim DisplayRectangleWidth As Integer
        Dim DisplayRectangleHeight As Integer
        Dim grfx As Graphics
        Dim FontSIP As Integer
        Dim curFont As Font
        Dim sizeF As SizeF

        If txtString.Length > 0 Then
            FontSizeInPoints = 100
            DisplayRectangleWidth = lblSample.DisplayRectangle.Width - 3
            DisplayRectangleHeight = lblSample.DisplayRectangle.Height - 3
            grfx = lblSample.CreateGraphics
            Try
                ' Sizes are tried upward from 4. If no size overflows, the preset 100 is used; if
                ' 4 already overflows, the result is 3.
                For FontSIP = 4 To 100
                    curFont = New Font(lblSample.Font.FontFamily, FontSIP)
                    Try
                        ' The extra "m" in the measured string leaves about one wide character of
                        ' spare width, so the chosen size fits with a margin.
                        sizeF = grfx.MeasureString(txtString & "m", curFont)
                        If sizeF.Width > DisplayRectangleWidth OrElse _
                           sizeF.Height > DisplayRectangleHeight Then
                            ' The first size that overflows ends the search, and the one below it
                            ' is taken as the largest that fits.
                            FontSizeInPoints = FontSIP - 1
                            Exit For
                        End If
                    Finally
                        If Not IsNothing(curFont) Then curFont.Dispose()
                    End Try
                Next
            Finally
                If Not IsNothing(grfx) Then grfx.Dispose()
            End Try
            ' A fresh Font is built at the chosen size, keeping only the family; the style of the
            ' label's old font is not carried over.
            lblSample.Font = New Font(lblSample.Font.FontFamily, FontSizeInPoints)
        End If
    End Sub
End Module
