' Handles the airport and runway side of the display. It converts wind speeds into four units and
' switches airport when the station code at the start of the METAR label changes. It fills two
' runway slots from the airport's comma-separated "runway:elevation" list, lets each slot cycle
' through that list plus an OFF entry, and applies colour themes to tagged labels. The methods
' share form state: Rwy(), dd(), lblRwy(), AirportData, SelectedAirport and the c_ colour fields.
' An airport change updates these fields and saves the choice as LastApt in the config file. It
' then reassigns the runways and calls ApplyMetar so the values are redrawn.
Imports System.ComponentModel
Imports System.Math
Imports System.IO

Imports ENG
Imports ENG.WMOCodes
Imports ENG.WMOCodes.Types
Imports ENG.WMOCodes.Decoders

Imports System.Resources

Imports System.Threading
Imports VirtualAWOS.Org.Mentalis.Files


Partial Public Class frmAWOS
    Inherits System.Windows.Forms.Form

    Private Function ConvertSpeed(ByVal spd As Integer, ByVal sFrom As String) As String
        Dim kt As Single
        Dim km As Integer
        Dim msph As Integer
        Dim ms As Integer
        Dim sR As String

        ' Every input is first turned into knots and the other units are derived from kt. The unit
        ' match ignores case, and an unknown unit leaves kt at 0 so all four lines read 0.
        ' Example: 10 "ms" gives kt 19.44, shown as 19 Kt, 36 Km/h, 22 Mph and 10 m/s.
        Select Case sFrom.ToLower
            Case "km"
                kt = spd * 0.539968
            Case "kt"
                kt = spd
            Case "mi"
                kt = spd * 0.868976
            Case "ms"
                kt = spd * 1.94384449
        End Select

        ' The assignment to Integer rounds to the nearest value. For 10 kt the km/h value 18.52 is
        ' shown as 19, and mph 11.51 as 12.
        msph = kt / 0.868976
        km = kt * 1.852
        ms = kt * 0.51444444
        ' kt is a Single, so Format rounds it here. The result is four lines, each with the value,
        ' a tab and the unit.
        sR = Format(kt, "0") & vbTab & " Kt" & vbCrLf & Format(km, "0") & vbTab & " Km/h" & vbCrLf & Format(msph, "0") & vbTab & " Mph" & vbCrLf & Format(ms, "0") & vbTab & " m/s"
        ConvertSpeed = sR
        Exit Function
    End Function

    Private Sub UpdateMetarAndAirport()

        ' The timer stays stopped while the airport and METAR are applied, and each exit path
        ' below restarts it.
        myTimer.Stop()
        '.....change the airport
        Dim S As String = LeftS(lblMetar.Text.Trim, 4)
        If S = "" Then
            myTimer.Start()
            Exit Sub
        End If

        ' A code that is not in aryApts is ignored, and the current airport and runways are kept.
        If Not aryApts.ContainsKey(S) Then
            myTimer.Start()
            Exit Sub
        End If
        Apt = aryApts.Item(S)
        ' The airport data is reloaded and saved only when the code differs from the current one;
        ' otherwise only the METAR is reapplied.
        If S <> SelectedAirport Then
            SelectedAirport = Apt.ICAO
            AirportData = Apt.Data
            AirportName = Apt.Name


            Dim oReader As New IniReader("")
            oReader.Filename = ApplicationConfigFilename
            oReader.Write("Settings", "LastApt", S)
            oReader = Nothing

            ApplyAirport()
            ' ApplyAirport has already assigned the runways, but this call without arguments
            ' refills both slots from the first entries of the list.
            AssignRwy()
        End If
        ApplyMetar()
        ResizeControls()
        myTimer.Start()

    End Sub

    Private Sub DecodeClouds(ByVal thisClouds As Cloud, ByRef lblC As Label, ByRef lblft As Label)
        Dim sT As String = "-"
        ' Types 1 to 4 map to FEW, SCT, BKN and OVC. Any other type shows "-", and the CB and TCU
        ' flags are appended after two spaces.
        Select Case thisClouds.Type
            Case 3
                sT = "BKN"
            Case 1
                sT = "FEW"
            Case 4
                sT = "OVC"
            Case 2
                sT = "SCT"
        End Select

        lblC.Text = Trim(sT + IIf(thisClouds.IsCB, "  CB", "") + IIf(thisClouds.IsTCU, "  TCU", ""))
        lblft.Text = thisClouds.GetAltitudeIn(Common.eDistanceUnit.Feet)

    End Sub

    ''' <summary>
    ''' AirportData is a comma-separated list of "runway:elevation" entries. With n = 0, the first
    ''' two entries fill slots 1 and 2. Otherwise the entry named s goes into slot n, and its
    ''' elevation goes to the left label for slot 1 and the right label for slot 2.
    ''' </summary>
    Private Sub AssignRwy(Optional ByVal n As Integer = 0, Optional ByVal s As String = "")
        Dim sD() As String = {","}
        Dim sffs() As String = AirportData.Split(sD, StringSplitOptions.RemoveEmptyEntries)
        Dim ary() As String = Nothing

        If n = 0 Then
            For i = 0 To sffs.Count - 1
                ary = sffs(i).Split(":")
                ' Val reads only the leading number, so "27L" gives a runway heading of 27, while
                ' Tag and Rwy keep the full name.
                dd(i + 1).Runway = Val(ary(0))
                dd(i + 1).Tag = ary(0)
                Rwy(i + 1) = ary(0)
                lblRwy(i + 1).Text = "RWY " + ary(0)
                lblRwy(i + 1).Tag = ary(0)
                lblRwy(i + 1).BackColor = c_BrightBack

                If i = 1 Then
                    nRwy2ElevationFeet = Val(ary(1))
                    lblRwyElevR.Text = nRwy2ElevationFeet.ToString + " ft."
                    ToolTip1.SetToolTip(lblRwyElevR, "RWY " + dd(i + 1).Tag + " elevation")

                Else
                    nRwy1ElevationFeet = Val(ary(1))
                    lblRwyElevL.Text = nRwy1ElevationFeet.ToString + " ft."
                    ToolTip1.SetToolTip(lblRwyElevL, "RWY " + dd(1).Tag + " elevation")

                End If

                dd(i + 1).Active = True
                ' Only the first two entries are used. If the list has one entry, slot 2 is left
                ' untouched.
                If i = 1 Then Exit For
            Next
            ' With exactly two entries, slot 2 is filled above and then switched off here.
            If sffs.Count = 2 Then DisableRwy(2)
            Me.Refresh()

        Else
            '..assign to Rwy()
            For i = 0 To sffs.Count - 1
                ary = sffs(i).Split(":")
                If s = ary(0) Then Exit For
            Next

            Rwy(n) = s
            dd(n).Runway = Val(s)
            dd(n).Tag = s
            dd(n).Active = True
            lblRwy(n).Text = "RWY " + ary(0)
            lblRwy(n).Tag = ary(0)
            lblRwy(n).BackColor = c_BrightBack

            If n = 2 Then
                nRwy2ElevationFeet = Val(ary(1))
                lblRwyElevR.Text = nRwy2ElevationFeet.ToString + " ft."
                ToolTip1.SetToolTip(lblRwyElevR, "RWY " + dd(n).Tag + " elevation")
                ' The QFE and RVR captions for the slot are greyed here, and ApplyMetar runs after
                ' this in every caller shown.
                lblQFEetiRight.BackColor = c_Inactive
                lblRVRetiRight.BackColor = c_Inactive
            Else
                nRwy1ElevationFeet = Val(ary(1))
                lblRwyElevL.Text = nRwy1ElevationFeet.ToString + " ft."
                ToolTip1.SetToolTip(lblRwyElevL, "RWY " + dd(n).Tag + " elevation")
                lblQFEetiLeft.BackColor = c_Inactive
                lblRVRetiLeft.BackColor = c_Inactive
            End If

        End If

    End Sub





    ''' <summary>
    ''' The "OFF" tag is what ChangeRwy matches against the OFF:OFF entry it appends, so an off slot
    ''' can be cycled back on. Slot 1 clears the left QFE and RVR labels, and any other slot clears
    ''' the right ones.
    ''' </summary>
    Private Sub DisableRwy(ByVal n As Integer)
        dd(n).Active = False
        dd(n).Tag = "OFF"
        ToolTip1.SetToolTip(dd(n), "Inactive")
        lblRwy(n).Text = "OFF"
        lblRwy(n).BackColor = c_Inactive
        If n = 1 Then
            lblQFEleft.Text = "....."
            lblQFEleftIn.Text = "....."
            lblRVRLeft.Text = ""
            lblRVRleftUnit.Text = "--"
            lblQFEetiLeft.BackColor = c_Inactive
            lblRVRetiLeft.BackColor = c_Inactive
        Else
            lblQFEright.Text = "....."
            lblQFErightIn.Text = "....."
            lblRVRright.Text = ""
            lblRVRrightUnit.Text = "--"
            lblQFEetiRight.BackColor = c_Inactive
            lblRVRetiRight.BackColor = c_Inactive
        End If
    End Sub

    Private Sub NextRwy(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lbl As myPlusMinusButton = sender
        ' The sender is matched to slot 2 by control name, and any other sender is treated as slot
        ' 1.
        If lbl.Name = lblRwy(2).Name Then
            ChangeRwy(2, 1)
        Else
            ChangeRwy(1, 1)
        End If
    End Sub

    Private Sub PrevRwy(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lbl As myPlusMinusButton = sender
        If lbl.Name = lblRwy(2).Name Then
            ChangeRwy(2, -1)
        Else
            ChangeRwy(1, -1)
        End If
    End Sub

    Private Sub ChangeRwy(ByVal nRwyIndex As Integer, ByVal N As Integer)
        Dim I2 As Integer
        ' Appending "OFF:OFF" makes OFF the last stop in the cycle, so stepping past the final
        ' runway switches the slot off.
        Dim sRwy As String = AirportData & ",OFF:OFF"
        Dim sD() As String = {","}
        Dim sf() As String = sRwy.Split(sD, StringSplitOptions.RemoveEmptyEntries)
        Dim aryRwy() As String = Nothing

        Dim I1 As Integer
        For I1 = 0 To sf.Count - 1
            Dim ssd = sf(I1).Split(":")
            ' The current position is found from the slot's Tag. If nothing matches, I2 stays 0
            ' and the step starts from the first entry.
            If dd(nRwyIndex).Tag = ssd(0) Then
                I2 = I1
                Exit For
            End If
        Next

        I1 = I2
        I2 = I2 + N

        ' The index wraps at both ends. Example: with "09:100,27:120" plus OFF there are three
        ' entries, so +1 from 27 reaches OFF and another +1 wraps to 09.
        If I2 < 0 Then I2 = sf.Count - 1
        If I2 > sf.Count - 1 Then I2 = 0

        aryRwy = sf(I2).Split(":")
        If aryRwy(0) = "OFF" Then
            DisableRwy(nRwyIndex)
        Else
            AssignRwy(nRwyIndex, aryRwy(0))
            ApplyMetar()
        End If

    End Sub

    Private Sub ApplyAirport()


        ' Slots that already hold a runway name are reassigned by that name. Only when both are
        ' empty are the first entries of the list used.
        If Rwy(1) = "" And Rwy(2) = "" Then
            AssignRwy()

        Else
            For I = 1 To 2
                If Rwy(I) <> "" Then
                    AssignRwy(I, Rwy(I))
                End If
            Next
        End If

        ApplyMetar()
        ResizeControls()

    End Sub

    Private Sub TimerStartStop(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowHideLvLines()
    End Sub

    Private Sub ChgTATL(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frmTATL As New frmChgTATL
        ' The result is stored before Dispose, and only a non-Cancel close reapplies the METAR.
        Dim S As DialogResult = frmTATL.ShowDialog()
        frmTATL.Dispose()
        frmTATL = Nothing
        Me.Refresh()

        If S = Windows.Forms.DialogResult.Cancel Then
        Else
            'changed so update metar data
            ApplyMetar()

        End If
    End Sub


    Private Sub ChgAirport(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As New frmRequestAirport
        With frm
            .opt1.Visible = False
            .opt2.Visible = False
            .opt3.Visible = False
            .lblColumns.Visible = False

            .PrepareForm("")
            .txtName.Text = SelectedAirport
        End With


        Dim S As DialogResult = frm.ShowDialog
        ' The typed code is read before the dialog is disposed. A blank code or one missing from
        ' aryApts leaves the current airport unchanged.
        Dim cAirport As String = frm.txtName.Text
        frm.Dispose()
        frm = Nothing
        Me.Refresh()

        If S = Windows.Forms.DialogResult.Cancel Then Exit Sub

        If cAirport = "" Then Exit Sub

        '..Apt
        If aryApts.ContainsKey(cAirport) Then
            myTimer.Stop()

            ' Both slots are cleared so that ApplyAirport starts again from the first runways of
            ' the new airport.
            Rwy(1) = ""
            Rwy(2) = ""
            Apt = aryApts.Item(cAirport)
            SelectedAirport = Apt.ICAO
            AirportData = Apt.Data
            AirportName = Apt.Name

            lblRwy(1).Text = "OFF"
            lblRwy(2).Text = "OFF"
            lblRwy(1).BackColor = c_Inactive
            lblRwy(2).BackColor = c_Inactive

            DisableAWOS()

            lblApt.Text = "Loading data ... " & vbCrLf & Apt.ICAO & " - " & Apt.Name
            lblMetar.Text = "Change Airport to " & Apt.ICAO & " - " & Apt.Name
            lblMetar.BackColor = c_BrightBack
            Me.Refresh()


            ' The download worker is removed unless the source is SourceOTHER, and the same
            ' condition is passed to StartAirport.
            If Not Me.nManagerDataSource = MetarDataSource.SourceOTHER Then
                RemoveBackgroundWorker()
            End If


            'save selected new airport
            Dim oReader As New IniReader("")
            oReader.Filename = ApplicationConfigFilename
            oReader.Write("Settings", "LastApt", cAirport)
            oReader = Nothing

            StartAirport(Not Me.nManagerDataSource = MetarDataSource.SourceOTHER)

        End If

    End Sub

    Private Sub ApplyTheme(ByVal sWhich As Object)
        ' Gust and arrow colours default to yellow and red, and only themes 3 and 4 override them.
        ' An unknown index changes only these two colours.
        c_Gust = Color.Yellow
        c_Arrow = Color.Red

        Select Case sWhich
            Case 0 'dark gray
                c_Back = Color.FromArgb(40, 40, 40)
                c_Inactive = Color.FromArgb(90, 90, 90)
                c_ValuesBack = Color.Black
                c_ValuesFore = Color.Lime
                c_BrightBack = Color.Lime
                c_BrightFore = Color.Black
                c_LabelsBack = Color.FromArgb(40, 40, 40)
                c_LabelsFore = Color.White

            Case 1 'amber
                c_Back = Color.FromArgb(40, 40, 40)
                c_Inactive = Color.FromArgb(90, 90, 90)
                c_ValuesBack = Color.Black
                c_ValuesFore = Color.FromArgb(255, 191, 0)
                c_BrightBack = Color.FromArgb(255, 191, 0)
                c_BrightFore = Color.Black
                c_LabelsBack = Color.FromArgb(40, 40, 40)
                c_LabelsFore = Color.White

            Case 2 'dodgerblue
                c_Back = Color.FromArgb(40, 40, 40)
                c_Inactive = Color.FromArgb(90, 90, 90)
                c_ValuesBack = Color.Black
                c_ValuesFore = Color.DodgerBlue
                c_BrightBack = Color.DodgerBlue
                c_BrightFore = Color.Black
                c_LabelsBack = Color.FromArgb(40, 40, 40)
                c_LabelsFore = Color.White

            Case 3 'whiteish
                c_Back = Color.FromArgb(220, 220, 220)
                c_Inactive = Color.FromArgb(160, 160, 160)
                c_ValuesBack = Color.FromArgb(210, 210, 210)
                c_ValuesFore = Color.FromArgb(20, 20, 20)
                c_BrightBack = Color.FromArgb(140, 140, 140)
                ' The foreground copies the light background, so highlighted labels show light
                ' text on the darker grey.
                c_BrightFore = c_Back
                c_LabelsBack = c_Back
                c_LabelsFore = Color.Black
                c_Gust = Color.Red
                c_Arrow = Color.Black

            Case 4
                ' Each colour is read as an ARGB integer with a fallback. Resume Next means a
                ' failed read skips that one assignment, so the colour keeps its earlier value and
                ' the remaining reads still run.
                On Error Resume Next
                Dim oFile As New IniReader("")
                oFile.Filename = ApplicationConfigFilename

                c_Back = Color.FromArgb(oFile.ReadInteger("CustomColors", "BackColor", Color.Gray.ToArgb))
                c_Inactive = Color.FromArgb(oFile.ReadInteger("CustomColors", "Inactive", Color.FromArgb(90, 90, 90).ToArgb))
                c_Gust = Color.FromArgb(oFile.ReadInteger("CustomColors", "Gust", Color.Red.ToArgb))
                ' The "Active" key feeds the arrow colour.
                c_Arrow = Color.FromArgb(oFile.ReadInteger("CustomColors", "Active", Color.Lime.ToArgb))

                c_ValuesBack = Color.FromArgb(oFile.ReadInteger("CustomColors", "ValuesBackColor", Color.Black.ToArgb))
                c_ValuesFore = Color.FromArgb(oFile.ReadInteger("CustomColors", "ValuesForeColor", Color.Lime.ToArgb))
                c_BrightBack = Color.FromArgb(oFile.ReadInteger("CustomColors", "HiglightedBackColor", Color.Lime.ToArgb))
                c_BrightFore = Color.FromArgb(oFile.ReadInteger("CustomColors", "HiglightedForeColor", Color.Black.ToArgb))
                c_LabelsBack = Color.FromArgb(oFile.ReadInteger("CustomColors", "LabelsBackColor", Color.Gray.ToArgb))
                c_LabelsFore = Color.FromArgb(oFile.ReadInteger("CustomColors", "LabelsForeColor", Color.Lime.ToArgb))

                oFile = Nothing
        End Select

    End Sub

    Private Sub SetTheme()
        ' Only labels placed directly in a top-level TableLayoutPanel are visited. The Tag chooses
        ' the colours and font, and labels with any other tag are left unchanged. The c_ colours
        ' must already be set by ApplyTheme.
        For Each tl As TableLayoutPanel In Me.Controls.OfType(Of TableLayoutPanel)()
            For Each ctrl As Label In tl.Controls.OfType(Of Label)()
                With ctrl
                    Select Case .Tag
                        Case "LABEL"
                            .BackColor = c_LabelsBack
                            .ForeColor = c_LabelsFore
                            .Font = fLblFont
                        Case "BRIGHT"
                            .BackColor = c_BrightBack
                            .ForeColor = c_BrightFore
                            .Font = fHighFont
                        Case "VALUE"
                            .BackColor = c_ValuesBack
                            .ForeColor = c_ValuesFore
                            .Font = fValFont
                    End Select

                End With
            Next
        Next

    End Sub

    Public Function GetFormatedTime(ByVal dblSeconds As Double) As String

        ' CInt rounds the seconds to a whole number, so a value beyond the Integer range throws
        ' here.
        Dim tspnTime As New TimeSpan(0, 0, CInt(dblSeconds))
        Dim strDisplay As String

        ' Days appear only when at least one full day has passed. Example: 90061 s gives "1d01h01'
        ' ago", and 3725 s gives "01h02' ago".
        If tspnTime.Days > 0 Then
            strDisplay = Format(tspnTime.Days, "0") & "d" & Format(tspnTime.Hours, "00") & "h" & Format(tspnTime.Minutes, "00") & "' ago"
        Else
            strDisplay = Format(tspnTime.Hours, "00") & "h" & Format(tspnTime.Minutes, "00") & "' ago"
        End If
        Return strDisplay

    End Function

    Public Function GetCelsiusForFahrenheit(ByVal fahrenheit As Double) As Double
        ' Example: 212 °F gives (5/9) × 180 = 100 °C.
        Dim Celsius As Double = ((5.0 / 9.0) * (fahrenheit - 32.0))
        Return Celsius
    End Function

    Public Function GetFahrenheitForCelsius(ByVal celsius As Double) As Double
        ' Example: 100 °C gives 1.8 × 100 + 32 = 212 °F.
        Dim fahrenheit As Double = ((9.0 / 5.0) * celsius) + 32.0
        Return fahrenheit
    End Function

    Private Sub RemoveBackgroundWorker()
        If Me.chkBallon Then infoIcon.ShowBalloonTip(100, sApplicationName, "Removing Data Downloader", ToolTipIcon.Info)

        ' Each worker in the list is asked to cancel, given 200 ms, then disposed. Only
        ' bgwDownloader is removed from m_WorkerList afterwards.
        For Each worker As BackgroundWorker In m_WorkerList
            worker.CancelAsync()
            Threading.Thread.Sleep(200)
            worker.Dispose()
        Next
        m_WorkerList.Remove(bgwDownloader)
        bgwDownloader = Nothing

        'delete databasefile
        If Not Me.nManagerDataSource = MetarDataSource.SourceOTHER Then
            If File.Exists(NetworkWhazzupfile) Then
                Try
                    File.Delete(NetworkWhazzupfile)
                Catch ex As Exception
                End Try
            End If
        End If
        Threading.Thread.Sleep(100)

    End Sub



End Class
