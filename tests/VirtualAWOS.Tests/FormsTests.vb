''' <summary>
''' Paste METAR, the TA/TL editor, the message list, window modes, settings, custom colours and
''' airport import driven through the forms' own handlers, and the TA/TL lookup rules.
''' </summary>
Public Class FormsTests

    ''' <summary>
    ''' Several tests share this report; its Q1003 is 10 hPa below 1013, which gives the FL 45
    ''' transition level in the editor test.
    ''' </summary>
    Private Const MetarEHAM As String = "EHAM 151025Z 24012KT 9999 FEW020 10/06 Q1003"

    ' Xvfb has no window manager, so Mono reads Normal back from X; the state set stays in a field.
    Private Shared Function AskedState(ByVal frm As Form) As FormWindowState
        ' "window_state" is a private field of Mono's Form; if it were missing, GetField would
        ' return Nothing and the GetValue call would throw.
        Return GetType(Form).GetField("window_state", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(frm)
    End Function

    ' A Mono message box is a form whose buttons are in its Controls.
    Private Shared Sub ClickYes()
        ' ToList takes a snapshot of the open forms first, because clicking Yes closes a box and
        ' would change Application.OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            For Each b As Button In f.Controls.OfType(Of Button)()
                ' The "&" mnemonic markers are removed before comparing, and the sub returns after
                ' the first Yes, so only one box is answered.
                If b.Text.Replace("&", "") = "Yes" Then b.PerformClick() : Exit Sub
            Next
        Next
    End Sub

    Private Shared Sub SelectCalc(ByVal d As frmChgTATL, ByVal sDescription As String)
        For i As Integer = 0 To d.cboCalc.Items.Count - 1
            ' Entries are matched by their Description, not their position; the loop does not stop
            ' at a match, so if several entries share a description the last one is selected.
            If CType(d.cboCalc.Items(i), cboItems).Description = sDescription Then d.cboCalc.SelectedIndex = i
        Next
    End Sub

    Private Shared Sub DisposeStartForms()
        ' The start forms are listed before disposing, so that disposing does not change OpenForms
        ' while it is being enumerated.
        For Each f As Form In Application.OpenForms.OfType(Of frmStart).ToList()
            f.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub PasteMetarOfAnotherAirportSwitchesTheDisplay()
        NewDataFolder()
        UseMetarFile(MetarEHAM)
        Dim frm As frmAWOS = OpenDisplay("EHAM")
        Try
            ' Indexes 1 and 2 of the private lblRwy array are the two runway labels.
            Dim lblRwy() As myPlusMinusButton = GetPrivate(frm, "lblRwy")
            Assert.Equal("RWY 18R", lblRwy(1).Text)
            Clipboard.SetText("EBBR 151020Z 25010KT 9999 SCT030 12/08 Q1020")
            ' The first item of the METAR label's context menu pastes the clipboard; the EBBR
            ' report switches the airport, runways, QNH and TA in one step.
            frm.lblMetar.ContextMenu.MenuItems(0).PerformClick()
            Assert.Equal("EBBR", frm.SelectedAirport)
            Assert.Equal("RWY 25R", lblRwy(1).Text)
            Assert.Equal("RWY 25L", lblRwy(2).Text)
            Assert.Equal("1020", frm.lblQNH.Text)
            Assert.Equal("4500", frm.lblTA.Text) ' the EB rule, not EH's 3000
            ' A blank clipboard changes nothing, and the updates go on.
            Clipboard.SetText("   ")
            ' A clipboard holding only spaces is pasted; the check afterwards is that the update
            ' timer is still running.
            frm.lblMetar.ContextMenu.MenuItems(0).PerformClick()
            Assert.True(frm.myTimer.Enabled)
        Finally
            CloseDisplay(frm)
        End Try
    End Sub

    <Fact>
    Public Sub TaTlEditorRefusesAddsAndDeletesRules()
        NewDataFolder()
        UseMetarFile(MetarEHAM)
        Dim sFile As String = Path.Combine(sAppDataFolder, "TAB_TATL.TXT")
        Dim frm As frmAWOS = OpenDisplay("EHAM")
        Try
            ' EH rule, NL code: 10 hPa * 26.4 + 3000 + 1000 = 4264 ft, up to 500 ft: FL 45
            Assert.Equal("FL 45", frm.lblTL.Text)
            ' The dialog callback stores into these locals and closes the dialog with Cancel
            ' itself, because the asserts can only run after the modal dialog has returned.
            Dim bOpen As Boolean, sAdvise As String = ""
            WhenDialogShows(Sub(f)
                                Dim d As frmChgTATL = CType(f, frmChgTATL)
                                d.txtICAO.Text = "EHAM" : d.txtTA.Text = "" : d.txtTL.Text = "60"
                                SelectCalc(d, "Fixed TA/TL")
                                d.btnOK.PerformClick()
                                ' A refused OK leaves the editor visible with DialogResult None,
                                ' and the reason is shown in lblAdvise.
                                bOpen = d.Visible AndAlso d.DialogResult = DialogResult.None
                                sAdvise = d.lblAdvise.Text
                                d.btnCancel.PerformClick()
                            End Sub)
            ' OnDoubleClick is called through reflection to open the editor the way a user's
            ' double-click on the label would.
            CallPrivate(frm.lblTL, "OnDoubleClick", EventArgs.Empty)
            Assert.True(bOpen)
            Assert.Contains("TA or TL empty", sAdvise)
            ' A refused rule writes nothing for EHAM to the table file.
            Assert.DoesNotContain("EHAM", File.ReadAllText(sFile))

            WhenDialogShows(Sub(f)
                                Dim d As frmChgTATL = CType(f, frmChgTATL)
                                d.txtICAO.Text = "EHAM" : d.txtTA.Text = "4000" : d.txtTL.Text = "60"
                                SelectCalc(d, "Fixed TA/TL")
                                d.btnOK.PerformClick()
                            End Sub)
            ' Double-clicking the TA label opens the same editor as the TL label.
            CallPrivate(frm.lblTA, "OnDoubleClick", EventArgs.Empty)
            ' A saved rule line starts with ICAO, TA and TL separated by "|".
            Assert.Contains("EHAM|4000|60|", File.ReadAllText(sFile))
            Assert.Equal("4000", frm.lblTA.Text)
            Assert.Equal("FL 60", frm.lblTL.Text)

            ' The EHAM rule goes, then the EH rule that the editor shows in its place.
            For Each aDelete() As String In {({"EHAM", "FL 45"}), ({"EH|", "...."})}
                WhenDialogShows(Sub(f)
                                    ' The handler for the confirmation box is set up inside the
                                    ' editor's callback, before Delete is clicked, so ClickYes
                                    ' finds the box once it shows.
                                    WhenDialogShows(Sub(m) ClickYes())
                                    CType(f, frmChgTATL).btnDelete.PerformClick()
                                End Sub)
                CallPrivate(frm.lblTL, "OnDoubleClick", EventArgs.Empty)
                Assert.DoesNotContain(aDelete(0), File.ReadAllText(sFile))
                ' After the EHAM rule is deleted the label falls back to the EH rule's FL 45; once
                ' the EH rule is deleted too, no rule covers EHAM and "...." is shown.
                Assert.Equal(aDelete(1), frm.lblTL.Text)
            Next
        Finally
            CloseDisplay(frm)
        End Try
    End Sub

    ' These entries must carry the codes GetTL has a rule for.
    <Fact>
    Public Sub TaTlEditorCountryEntriesGiveGetTLALevel()
        NewDataFolder()
        ' The shared Apt is set to a loaded airport before each editor is created.
        Apt = CType(aryApts("LIRF"), AirportType)
        ' Each row holds the description in cboCalc, the calculation code expected in the saved
        ' rule, and the ICAO filter that is typed in.
        Dim aryCase(,) As String = {{"Belgium", "BE2", "EBBR"}, {"Denmark", "DK", "EKCH"}, {"Luxembourg", "EL", "ELLX"}}
        For i As Integer = 0 To 2
            Dim sDesc As String = aryCase(i, 0), sFilter As String = aryCase(i, 2)
            Dim d As New frmChgTATL
            WhenDialogShows(Sub(f)
                                d.txtICAO.Text = sFilter : d.txtTA.Text = "" : d.txtTL.Text = ""
                                SelectCalc(d, sDesc)
                                d.btnOK.PerformClick()
                            End Sub)
            ' ShowDialog blocks until the callback's OK closes the editor, so the rule has been
            ' saved by the time the asserts run.
            d.ShowDialog()
            d.Dispose()
            ' The new rule is stored in aryTATL under the typed filter.
            Assert.Equal(aryCase(i, 1), CType(aryTATL(sFilter), AirportTATL).CalculationCode)
            ' GetTL returns -1 when it has no level, so each of these codes must produce a real
            ' level.
            Assert.NotEqual(-1, GetTL(sFilter, GetTA(sFilter, 1013), 1013))
        Next
    End Sub

    <Fact>
    Public Sub MessageListShowsAndClosingOnlyHidesIt()
        NewDataFolder()
        UseMetarFile(MetarEHAM)
        Dim frm As frmAWOS = OpenDisplay("EHAM")
        Try
            Dim lblApt As myPlusMinusButton = GetPrivate(frm, "lblApt")
            ' The "#" button sits among the airport label's child controls.
            Dim btn As Button = lblApt.Controls.OfType(Of Button).First(Function(b) b.Text = "#")
            Assert.False(frm.lvwLines.Visible)
            btn.PerformClick()
            Assert.True(frm.lvwLines.Visible)
            Assert.Contains(frm.lvwLines.Items.Cast(Of ListViewItem), Function(it) it.Text.Contains(MetarEHAM))
            ' Closing the form while the message list is shown hides the list and keeps the form
            ' open and undisposed.
            frm.Close()
            Assert.False(frm.IsDisposed)
            Assert.True(frm.Visible)
            Assert.False(frm.lvwLines.Visible)
            btn.PerformClick()
            ' A double-click on the list hides it again.
            CallPrivate(frm.lvwLines, "OnDoubleClick", EventArgs.Empty)
            Assert.False(frm.lvwLines.Visible)
        Finally
            CloseDisplay(frm)
        End Try
    End Sub

    <Fact>
    Public Sub F11CtrlF11AndDoubleClicksToggleTheBorder()
        NewDataFolder()
        UseMetarFile(MetarEHAM)
        Dim frm As frmAWOS = OpenDisplay("EHAM")
        Try
            ' OnKeyDown is called through reflection with the key combination, as a key press
            ' would.
            Dim PressKey = Sub(k As Keys) CallPrivate(frm, "OnKeyDown", New KeyEventArgs(k))
            ' F11 removes the border and asks for Maximized; a second F11 restores Sizable and
            ' Normal.
            PressKey(Keys.F11)
            Assert.Equal(FormBorderStyle.None, frm.FormBorderStyle)
            Assert.Equal(FormWindowState.Maximized, AskedState(frm))
            PressKey(Keys.F11)
            Assert.Equal(FormBorderStyle.Sizable, frm.FormBorderStyle)
            Assert.Equal(FormWindowState.Normal, AskedState(frm))
            ' Ctrl+F11 toggles only the border and leaves the asked state at Normal.
            PressKey(Keys.F11 Or Keys.Control)
            Assert.Equal(FormBorderStyle.None, frm.FormBorderStyle)
            Assert.Equal(FormWindowState.Normal, AskedState(frm))
            PressKey(Keys.F11 Or Keys.Control)
            Assert.Equal(FormBorderStyle.Sizable, frm.FormBorderStyle)

            Dim lblApt As Control = GetPrivate(frm, "lblApt")
            ' A double-click on the airport label or on the visibility caption toggles the border
            ' as well.
            CallPrivate(lblApt, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(FormBorderStyle.None, frm.FormBorderStyle)
            CallPrivate(lblApt, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(FormBorderStyle.Sizable, frm.FormBorderStyle)
            CallPrivate(frm.lblEtiVisibility, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(FormBorderStyle.None, frm.FormBorderStyle)
        Finally
            CloseDisplay(frm)
        End Try
    End Sub

    <Fact>
    Public Sub SettingsSaveWritesConfigAndNewFormShowsIt()
        NewDataFolder()
        ' The URL is only saved and read back; nothing connects to it.
        Dim sURL As String = "http://127.0.0.1:8123/metar.php?"
        Dim frm As New frmGeneralSettings
        frm.Show()
        frm.cboSource.SelectedIndex = 1
        frm.txtIVAOdirect.Text = sURL
        frm.nrReloadLinkIVAO.Value = 90
        frm.cboTheme.SelectedIndex = 2
        frm.chkBallon.Checked = False
        ' Save disposes the settings form and leaves exactly one start form open.
        frm.btnSave.PerformClick()
        Assert.True(frm.IsDisposed)
        Assert.Single(Application.OpenForms.OfType(Of frmStart))
        DisposeStartForms()
        Assert.Equal(1, iniConfig.ReadInteger("Settings", "Source", -1))
        Assert.Equal(sURL, iniConfig.ReadString("LinkIVAO", "Metar", ""))
        Assert.Equal(90, iniConfig.ReadInteger("LinkIVAO", "Reload", -1))
        Assert.Equal(2, iniConfig.ReadInteger("Settings", "Theme", -1))
        ' The unchecked box is stored as 0.
        Assert.Equal(0, iniConfig.ReadInteger("Settings", "Ballon", -1))

        ' A new settings form reads each saved value back into its controls.
        frm = New frmGeneralSettings
        Try
            frm.Show()
            Assert.Equal(1, frm.cboSource.SelectedIndex)
            Assert.Equal(sURL, frm.txtIVAOdirect.Text)
            Assert.Equal(90D, frm.nrReloadLinkIVAO.Value)
            Assert.Equal(2, frm.cboTheme.SelectedIndex)
            Assert.False(frm.chkBallon.Checked)
        Finally
            frm.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CustomColoursAreUsedByTheme4()
        NewDataFolder()
        Dim cBack As Drawing.Color = Drawing.Color.Navy, cValBack As Drawing.Color = Drawing.Color.Maroon
        Dim cValFore As Drawing.Color = Drawing.Color.Orange, cLblFore As Drawing.Color = Drawing.Color.Violet
        Dim sFamily As String = ""
        Dim st As New frmGeneralSettings
        st.Show()
        ' Theme index 4 is the one that takes its colours from the custom colour dialog opened by
        ' btnCustom.
        st.cboTheme.SelectedIndex = 4
        WhenDialogShows(Sub(f)
                            With CType(f, frmCustomColor)
                                .lblBack.BackColor = cBack
                                .lblVal.BackColor = cValBack
                                .lblVal.ForeColor = cValFore
                                .lblLbl.ForeColor = cLblFore
                                .lblVal.Font = New Drawing.Font(Drawing.FontFamily.GenericSerif, 12)
                                ' The family name is read back after the font is set, because the
                                ' name GenericSerif resolves to depends on the fonts installed.
                                sFamily = .lblVal.Font.FontFamily.Name
                                .btnOK.PerformClick()
                            End With
                        End Sub)
        st.btnCustom.PerformClick()
        st.btnSave.PerformClick()
        DisposeStartForms()

        UseMetarFile(MetarEHAM)
        Dim frm As frmAWOS = OpenDisplay("EHAM")
        Try
            Assert.Equal(cBack.ToArgb, frm.BackColor.ToArgb)
            Assert.Equal(cValBack.ToArgb, frm.lblQNH.BackColor.ToArgb)
            Assert.Equal(cValFore.ToArgb, frm.lblQNH.ForeColor.ToArgb)
            ' Label12 is a caption label, so it takes the label foreground colour.
            Assert.Equal(cLblFore.ToArgb, frm.Label12.ForeColor.ToArgb)
            Assert.Equal(sFamily, frm.lblQNH.Font.FontFamily.Name)
        Finally
            CloseDisplay(frm)
        End Try
    End Sub

    ' Columns the code reads (1-based): name 1-24, ICAO 25-28, runway 29-31, latitude 40-48,
    ' longitude 50-58, elevation 70-74.
    Private Shared Function WpLine(ByVal sName As String, ByVal sICAO As String, ByVal sRwy As String, ByVal sLat As String, ByVal sLon As String, ByVal sElev As String) As String
        ' Worked layout: the name is padded to 24 characters (columns 1-24), the ICAO code fills
        ' 25-28, the runway is padded to 3 (29-31), 8 spaces follow (32-39), the latitude is
        ' right-aligned in 9 (40-48), one space, the longitude in 9 (50-58), 11 spaces (59-69),
        ' and the elevation is right-aligned in 5 (70-74); a value wider than its field would
        ' shift every later column.
        Return String.Format("{0,-24}{1}{2,-3}{3,8}{4,9} {5,9}{3,11}{6,5}", sName, sICAO, sRwy, "", sLat, sLon, sElev)
    End Function

    <Fact>
    Public Sub ImportAirportsFromBothFormatsAndRefusesItsOwnFile()
        NewDataFolder()
        Dim sDir As String = Directory.CreateDirectory(Path.Combine(sAppDataFolder, "import")).FullName
        Dim sWp As String = Path.Combine(sDir, "wpnavapt.txt")
        ' The file opens with a ";" line, and its two EHAM runway lines merge into one airport.
        File.WriteAllLines(sWp, {"; PMDG navdata", _
            WpLine("AMSTERDAM SCHIPHOL", "EHAM", "04", "52.308600", "4.763900", "-11"), _
            WpLine("AMSTERDAM SCHIPHOL", "EHAM", "22", "52.308600", "4.763900", "-11"), _
            WpLine("NEW YORK KENNEDY", "KJFK", "04L", "40.639800", "-73.7789", "13")})
        ' The confirmation dialog is answered with OK.
        WhenDialogShows(Sub(f) f.DialogResult = DialogResult.OK)
        Assert.True(ImportAirports(sWp))
        LoadAirports()
        Assert.Equal({"EHAM", "KJFK"}, aryApts.Keys.Cast(Of String).OrderBy(Function(s) s))
        Dim a As AirportType = aryApts("EHAM")
        Assert.Equal("AMSTERDAM SCHIPHOL", a.Name)
        ' Data holds one "runway:elevation," pair for each runway line, in file order.
        Assert.Equal("04:-11,22:-11,", a.Data)
        Assert.Equal(-73.7789, CType(aryApts("KJFK"), AirportType).Longitude, 4)

        ' Coordinates in millionths of a degree; the runway's field 9 carries the elevation.
        Dim sAp As String = Path.Combine(sDir, "Airports.txt")
        ' "A" lines are airports and "R" lines are runways of the airport above them; 41800278
        ' divided by 1,000,000 gives 41.800278.
        File.WriteAllLines(sAp, {"A|LIRF|ROME FIUMICINO|41800278|12238889|15", "R|16L|12795|166|0|0|0|0|15|15", _
            "R|34R|12795|346|0|0|0|0|15|15", "A|LOWW|VIENNA|48110278|16569722|600", "R|29|11483|293|0|0|0|0|600|600"})
        WhenDialogShows(Sub(f) f.DialogResult = DialogResult.OK)
        Assert.True(ImportAirports(sAp))
        LoadAirports()
        ' After the second import only LIRF and LOWW are loaded, so an import replaces the
        ' airports from the first file.
        Assert.Equal({"LIRF", "LOWW"}, aryApts.Keys.Cast(Of String).OrderBy(Function(s) s))
        a = aryApts("LIRF")
        Assert.Equal("ROME FIUMICINO", a.Name)
        Assert.Equal("16L:15,34R:15,", a.Data)
        Assert.Equal(41.800278, a.Latitude, 6)

        Dim sOwn As String = Path.Combine(sAppDataFolder, "AIRPORTS.TXT")
        Dim sBefore As String = File.ReadAllText(sOwn)
        Dim sShown As String = Nothing
        WhenDialogShows(Sub(f)
                            sShown = f.Text
                            f.DialogResult = DialogResult.OK
                        End Sub)
        ' Importing the program's own AIRPORTS.TXT returns False and leaves the file unchanged.
        Assert.False(ImportAirports(sOwn))
        Assert.Equal(sApplicationName & " Import Airport", sShown) ' the refusal, not an empty import
        Assert.Equal(sBefore, File.ReadAllText(sOwn))
    End Sub

    <Fact>
    Public Sub TaTlLookupTakesLongestPrefixAndCalculates()
        NewDataFolder()
        Dim sFile As String = Path.Combine(sAppDataFolder, "TAB_TATL.TXT")
        ' Three rules are appended: EHAM with TA 4000 and TL 70, EHR with no TA and no code, and
        ' LR with TA 5000 and code RO.
        File.WriteAllLines(sFile, File.ReadAllLines(sFile).Concat({"EHAM|4000|70|-1|Schiphol|", "EHR|-1|-1|||", "LR|5000|-1|RO||"}))
        LoadTATL()
        ' EHAM matches both the EH and EHAM rules, and the longer prefix wins.
        Assert.Equal(4000L, GetTA("EHAM", 1013))
        Assert.Equal(70, GetTL("EHAM", 4000, 1013))
        ' EHGG has no rule of its own, so it falls back to the EH rule's 3000.
        Assert.Equal(3000L, GetTA("EHGG", 1013))
        ' The EHR rule has no TA and no code: the EH rule below it is not used.
        Assert.Equal(-1L, GetTA("EHRD", 1013))
        Assert.Equal(-1, GetTL("EHRD", 3000, 1013))
        ' NL: TA + 1000 ft + 26.4 ft a hPa below 1013, rounded up to 500 ft.
        Assert.Equal(45, GetTL("EHGG", 3000, 1003))
        Assert.Equal(40, GetTL("EHGG", 3000, 1013))
        ' AT: 30 above TA up to 977 hPa, 20 above from 978 to 1013, 10 above from 1014.
        Assert.Equal(80, GetTL("LOWW", GetTA("LOWW", 977), 977))
        Assert.Equal(70, GetTL("LOWW", GetTA("LOWW", 1013), 1013))
        Assert.Equal(60, GetTL("LOWW", GetTA("LOWW", 1020), 1020))
        ' RO: 5 above TA from 1032 hPa.
        Assert.Equal(55, GetTL("LROP", 5000, 1032))
    End Sub
End Class
