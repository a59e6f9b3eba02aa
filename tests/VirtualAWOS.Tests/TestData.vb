''' <summary>
''' Puts the program on a new, empty data folder and starts it the way the application does, so
''' that each test begins from the shipped first-run data.
''' </summary>
Public Module TestData

    Public Function NewDataFolder() As String
        Dim sHome As String = Path.Combine(Path.GetTempPath(), "awos-test-" & Guid.NewGuid.ToString("N"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", sHome)
        sApplicationName = "Virtual AWOS"
        StartUp()
        LoadAirports()
        LoadTATL()
        Return sAppDataFolder
    End Function

    ''' <summary>
    ''' Settings source "File Path" on a file holding the given reports, one a line.
    ''' </summary>
    Public Sub UseMetarFile(ByVal ParamArray reports() As String)
        Dim sFile As String = Path.Combine(sAppDataFolder, "metar-file.txt")
        File.WriteAllLines(sFile, reports)
        iniConfig.Write("Settings", "Source", CInt(MetarDataSource.SourceOTHER))
        iniConfig.Write("OTHER", "Metar", sFile)
    End Sub

    ''' <summary>
    ''' Opens a display for the airport as the start form does, and lets its first timer ticks run.
    ''' </summary>
    Public Function OpenDisplay(ByVal sICAO As String, Optional ByVal nColumns As Integer = 3) As frmAWOS
        Dim frm As frmAWOS = frmStart.CreateAWOS(sICAO, nColumns)
        frm.Show()
        Pump(1500)
        Return frm
    End Function

    ''' <summary>
    ''' Under the test host, which has arguments, a display ends with Application.Exit on dispose;
    ''' that leaves a quit message for the next modal loop, which an empty dialog takes here.
    ''' </summary>
    Public Sub CloseDisplay(ByVal frm As frmAWOS)
        frm.Dispose()
        Using dlg As New Form
            Dim t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub() dlg.Close()
            t.Start()
            dlg.ShowDialog()
            t.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Puts a report on the METAR line and decodes it, as a timer tick does.
    ''' </summary>
    Public Sub ShowMetar(ByVal frm As frmAWOS, ByVal sMetar As String)
        frm.lblMetar.Text = sMetar
        CallPrivate(frm, "ApplyMetar")
    End Sub

    Public Function CallPrivate(ByVal obj As Object, ByVal sName As String, ByVal ParamArray args() As Object) As Object
        Return obj.GetType().GetMethod(sName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(obj, args)
    End Function

    Public Function GetPrivate(ByVal obj As Object, ByVal sName As String) As Object
        Return obj.GetType().GetField(sName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(obj)
    End Function

    ''' <summary>
    ''' Runs the message loop for the given time, so timers and posted events are handled.
    ''' </summary>
    Public Sub Pump(ByVal nMilliseconds As Integer)
        Dim dEnd As Date = Now.AddMilliseconds(nMilliseconds)
        Do While Now < dEnd
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Answers the next modal dialog or message box: the action runs on it once it is shown.
    ''' </summary>
    Public Sub WhenDialogShows(ByVal action As Action(Of Form))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal Then
                                       t.Stop()
                                       t.Dispose()
                                       action(f)
                                       Exit Sub
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub
End Module
