' Decodes the METAR text in lblMetar and fills the AWOS form from it. The raw text is first
' rewritten so that slash placeholders for missing data become values the ENG.WMOCodes decoder
' accepts, and flags record what was really missing. If decoding fails, both dd(1) and dd(2) are
' put into an error state and the method stops. Otherwise it fills the observation time, the wind
' for each runway, visibility, QNH/QFE with transition values, temperatures, clouds, weather, RVR,
' sun times and remarks. DisableAWOS runs before decoding, and each section's heading is set to
' c_BrightBack only when that section gets data.
Partial Public Class frmAWOS
    Inherits System.Windows.Forms.Form

    Private Sub ApplyMetar()
        Dim sMetar As String = lblMetar.Text.Trim
        ToolTip1.SetToolTip(lblMetar, lblMetar.Text)

        ' Comparing against sLastMetar before overwriting it means the log line and balloon tip
        ' appear only when the text changes, not on every refresh of the same report.
        If sLastMetar <> sMetar Then
            UpdateLogLines(sMetar)
            If chkBallon Then
                infoIcon.ShowBalloonTip(100, sApplicationName, sMetar, ToolTipIcon.Info)
            End If
        End If
        sLastMetar = sMetar

        Dim sMetarTestoRWY$, sMetarRWY$, sMetarDirVel$, sMetarVel$, sMetarSpeed$
        Dim s As String = sMetar

        sMetarTestoRWY = "" : sMetarVel = "" : sMetarDirVel = "" : sMetarSpeed = "" : sMetarRWY = ""
        Dim bMDIsMissing As Boolean = False
        Dim bIsFictions As Boolean = False
        Dim bHasTCU As Boolean = False
        Dim bHasCB As Boolean = False
        Dim bNoWind As Boolean = False
        Dim bNoPressure As Boolean = False
        'Cloud base VV/CLD CAVOK ////
        If s.IndexOf("//////CB") > 0 Then bHasCB = True : s = s.Replace("//////CB", "")
        If s.IndexOf("//////TCU") > 0 Then bHasTCU = True : s = s.Replace("//////TCU", "")
        ' Missing wind becomes calm "00000KT" and missing pressure becomes "Q1999". Both are
        ' filler values; bNoPressure later skips the whole pressure section.
        If s.IndexOf("/////KT") > 0 Then bNoWind = True : s = s.Replace("/////KT", "00000KT")
        If s.IndexOf("Q////") > 0 Then bNoPressure = True : s = s.Replace("Q////", "Q1999")
        s = s.Replace(" NCD ", " ")
        ' A bare "/////" is taken as missing temperature/dew point and turned into "99/99".
        ' bMDIsMissing then stops those values from being displayed.
        If s.IndexOf("/////") > 0 Then bMDIsMissing = True : s = s.Replace("/////", "99/99")
        If s.IndexOf("XX/XX ") > 0 Then bMDIsMissing = True : bIsFictions = True : s = s.Replace("XX/XX", "99/99")
        ' "XX" stands for an unknown value. A whole "XX/XX" group sets both flags, while "/XX "
        ' alone sets only bIsFictions, which hides the dew point and density altitude but still
        ' shows temperature.
        If s.IndexOf("/XX ") > 0 Then bIsFictions = True : s = s.Replace("/XX ", "/99 ")

        ' Any slashes still left after the specific substitutions are removed so the decoder does
        ' not reject the report.
        s = s.Replace("//", "")
        ' "NDV" is stripped only when it appears after index 13, past the opening station and time
        ' groups.
        If s.IndexOf("NDV") > 13 Then s = s.Replace("NDV ", " ")
        DisableAWOS()
        lblRVRetiLeft.BackColor = c_Inactive
        lblRVRetiRight.BackColor = c_Inactive
        Dim oMeD As New ENG.WMOCodes.Decoders.MetarDecoder
        Dim Metar As ENG.WMOCodes.Codes.Metar
        Me.Text = "Virtual AWOS " + IIf(RunType = AWOSType.Client, "Client ", "") + "- " + SelectedAirport + " " + AirportName

        Try
            ' The decoder is given the text with a "METAR " prefix in front, since the normalized
            ' string starts at the station code.
            Metar = oMeD.Decode("METAR " & s)
        Catch ex As Exception
            'GESTIRE ERRORE METAR=D'accordissimo!
            Dim sMetarStat As String = ex.Message
            ' An "ICAO NIL" report gets a readable message instead of the decoder's exception
            ' text. Either way the text goes to lblRMK and lblMetar turns red.
            If sMetar = String.Concat(Apt.ICAO, " NIL") Then sMetarStat = "METAR not available !"
            'RWY LEFT
            dd(1).Active = False
            ToolTip1.SetToolTip(dd(1), "METAR error") : dd(1).DisplayError = True
            'RWY RIGHT
            dd(2).Active = False : dd(2).DisplayError = True
            ToolTip1.SetToolTip(dd(2), "METAR error")
            lblApt.Text = SelectedAirport & " " & AirportName
            lblRMK.Text = sMetarStat
            lblMetar.BackColor = Color.Red : lblMetar.ForeColor = Color.White
            Exit Sub
        End Try

        lblMetar.ForeColor = Color.Black
        ' A display whose Tag is "OFF" stays inactive even after a good decode. Any other tag
        ' turns it back on.
        dd(1).Active = dd(1).Tag <> "OFF"
        dd(2).Active = dd(2).Tag <> "OFF"


        dd(1).DisplayError = False
        dd(2).DisplayError = False

        ' A report the decoder flags as missing switches both runway displays off and skips
        ' everything below.
        If Metar.IsMissing Then
            dd(1).Active = False : dd(2).Active = False
            ToolTip1.SetToolTip(dd(1), "Inactive")
            ToolTip1.SetToolTip(dd(2), "Inactive")
            Exit Sub
        Else
            ToolTip1.SetToolTip(dd(1), "")
            ToolTip1.SetToolTip(dd(2), "")
        End If

        Dim dObservation As Date
        Try
            ' A METAR carries only day, hour and minute, so year and month come from the clock. A
            ' result later than UTC now is taken as that day of the previous month.
            dObservation = DateSerial(Now.Year, Now.Month, Metar.Date.Day)
            dObservation = DateAdd(DateInterval.Hour, Metar.Date.Hour, dObservation)
            dObservation = DateAdd(DateInterval.Minute, Metar.Date.Minute, dObservation)
            ' Worked case: if today is the 2nd and the report says day 30 at 23:50, the built date
            ' is in the future, so it becomes the 30th of last month at 23:50. DateSerial treats
            ' month 0 as December of the year before.
            If dObservation > Now.ToUniversalTime Then dObservation = DateSerial(Now.Year, Now.Month - 1, Metar.Date.Day).Add(dObservation.TimeOfDay)
            ' The second line shows the local time and, through GetFormatedTime, how many seconds
            ' old the report is compared with now.
            lblApt.Text = Metar.ICAO.ToString & "  " & Format(dObservation, "ddd dd/MM/yy HH:mm") & Environment.NewLine & " (" & Format(dObservation.ToLocalTime, "HH:mm") & ") " & GetFormatedTime(DateDiff(DateInterval.Second, dObservation.ToLocalTime, Now))
        Catch ex As Exception
            ' If building the date throws, the label falls back to the raw day and HH:mm taken
            ' from the decoder.
            lblApt.Text = Metar.ICAO.ToString & "  " & Format(Metar.Date.Day, "00") & " " & Format(Metar.Date.Hour, "00") & ":" & Format(Metar.Date.Minute, "00")
        End Try
        ResizePlusMinusButton(lblApt)
        For i As Integer = 1 To 2
            Dim sText As String = ""
            Dim bWindDecoded As Boolean = False 'RVRFIX 
            ' Each runway first looks in the raw text for a group like "WIND THR27 24015KT".
            ' Offset 8 skips "WIND THR", leaving "27 24015KT ...". Substring(3) skips the runway
            ' number, and the next token is "24015KT", giving direction "240" and speed "15".
            Dim xPos As Integer = sMetar.IndexOf("WIND THR" & Format(dd(i).Runway, "00"))
            If xPos > 0 Then
                sMetarTestoRWY = sMetar.Substring(xPos + 8).Trim
                sMetarRWY = Val(LeftS(sMetarTestoRWY, 2))
                sMetarVel = sMetarTestoRWY.Substring(3).Trim
                xPos = sMetarVel.IndexOf(" ")
                If xPos = -1 Then xPos = sMetarVel.Length
                sMetarVel = LeftS(sMetarVel, xPos)
                ' A slashed runway wind token leaves bWindDecoded false, so the general wind group
                ' from the decoder is used instead.
                If LeftS(sMetarVel, 5) <> "/////" Then
                    sMetarSpeed = sMetarVel.Substring(3, 2) : sMetarDirVel = LeftS(sMetarVel, 3)
                    dd(i).Direction = sMetarDirVel : dd(i).Speed = sMetarSpeed
                    bWindDecoded = True 'FIXRVR
                End If
            End If

            ' This is the fallback to the report's main wind group. Gust is cleared first, so a
            ' gust from an earlier report does not stay on screen.
            If Not bWindDecoded Then
                If Metar.Wind.IsVarying Then
                    dd(i).VRBDirectionFrom = Format(Metar.Wind.Variability.FromDirection, "000")
                    dd(i).VRBDirectionTo = Format(Metar.Wind.Variability.ToDirection, "000")
                Else
                    dd(i).VRBDirectionFrom = ""
                    dd(i).VRBDirectionTo = ""
                End If
                ' VRB overrides the direction but keeps the speed. Calm forces "000"/"00".
                If Metar.Wind.IsVariable Then 'CUSTOM VRB DIR value
                    dd(i).Direction = "VRB"
                    dd(i).Speed = Metar.Wind.Speed.ToString
                ElseIf Metar.Wind.IsCalm Then
                    dd(i).Direction = "000"
                    dd(i).Speed = "00"
                Else
                    dd(i).Direction = Metar.Wind.Direction.ToString
                    dd(i).Speed = Metar.Wind.Speed.ToString
                End If
                dd(i).Gust = ""
                If Metar.Wind.GustSpeed.HasValue Then
                    dd(i).Gust = Metar.Wind.GustSpeed.Value.ToString

                End If
            End If
            ' This builds the tooltip text and sets the unit shown on the display. If the unit is
            ' not one of the four handled, no speed is added and SpeedMeasure keeps its earlier
            ' value.
            sText = "RWY " + dd(i).Tag + vbCrLf + "Wind Speed: " + vbCrLf
            Select Case Metar.Wind.Unit
                Case ENG.WMOCodes.Types.Common.eSpeedUnit.Knot
                    sText = sText & ConvertSpeed(Metar.Wind.Speed.Value, "kt")
                    If Metar.Wind.GustSpeed.HasValue Then
                        sText = sText & vbCrLf & vbCrLf & "Gust: " & vbCrLf & ConvertSpeed(Metar.Wind.GustSpeed, "kt") & vbCrLf
                    End If
                    dd(i).SpeedMeasure = "Kt"
                Case ENG.WMOCodes.Types.Common.eSpeedUnit.KilometerPerHour
                    sText = sText & ConvertSpeed(Metar.Wind.Speed.Value, "km")
                    If Metar.Wind.GustSpeed.HasValue Then
                        sText = sText & vbCrLf & vbCrLf & "Gust : " & vbCrLf & ConvertSpeed(Metar.Wind.GustSpeed, "km") & vbCrLf
                    End If
                    dd(i).SpeedMeasure = "Km/h"
                Case ENG.WMOCodes.Types.Common.eSpeedUnit.MeterPerSecond
                    sText = sText & ConvertSpeed(Metar.Wind.Speed.Value, "ms")
                    If Metar.Wind.GustSpeed.HasValue Then
                        sText = sText & vbCrLf & vbCrLf & "Gust: " & vbCrLf & ConvertSpeed(Metar.Wind.GustSpeed, "ms") & vbCrLf
                    End If
                    dd(i).SpeedMeasure = "m/s"
                Case ENG.WMOCodes.Types.Common.eSpeedUnit.MilesPerHour
                    sText = sText & ConvertSpeed(Metar.Wind.Speed.Value, "mi")
                    If Metar.Wind.GustSpeed.HasValue Then
                        sText = sText & vbCrLf & vbCrLf & "Gust: " & vbCrLf & ConvertSpeed(Metar.Wind.GustSpeed, "mi") & vbCrLf
                    End If
                    dd(i).SpeedMeasure = "Mph"
            End Select
            ' An inactive runway display shows "Inactive" as its tooltip instead of the wind
            ' details.
            If dd(i).Active Then
                ToolTip1.SetToolTip(dd(i), sText)
            Else
                ToolTip1.SetToolTip(dd(i), "Inactive")
            End If
            dd(i).Refresh()
        Next
        If Metar.Visibility.Distance.HasValue Then
            lblVIS.Text = Metar.Visibility.Distance.ToString
            Select Case Metar.Visibility.DistanceUnit
                Case ENG.WMOCodes.Types.Common.eDistanceUnit.Kilometer
                    lblVISum.Text = "Km"
                Case ENG.WMOCodes.Types.Common.eDistanceUnit.Meter
                    lblVISum.Text = "mt"
                Case ENG.WMOCodes.Types.Common.eDistanceUnit.StatuteMile
                    lblVISum.Text = "Mi"
                Case ENG.WMOCodes.Types.Common.eDistanceUnit.Feet
                    lblVISum.Text = "ft"
            End Select
            ' 9999 is the METAR code for 10 km or more, so it is shown as "> 10 Km". A report with
            ' no distance, such as CAVOK, gets the same text.
            If Metar.Visibility.Distance = 9999 Then
                lblVIS.Text = "> 10 " : lblVISum.Text = "Km"
            End If
        Else
            lblVIS.Text = ">10 " : lblVISum.Text = "Km"
        End If
        lblEtiVisibility.BackColor = c_BrightBack
        '****************************Sommario.PAtmosferiche
        If bNoPressure Then GoTo nopatmosphere
        Dim xRWYdiff As Integer
        Dim xRWYp As Integer
        lblQNH.Text = Metar.Pressure.QNH
        ' hPa factors: 0.0295301 gives inHg and 0.7500616827042 gives mmHg. For example, 1013 hPa
        ' shows 29.91 in and 760 mm/Hg.
        lblQNHinches.Text = Format(Metar.Pressure.QNH * 0.0295301, "00.00")
        ToolTip1.SetToolTip(lblQNH, Format(Metar.Pressure.QNH * 0.7500616827042, "00 mm/Hg"))
        ToolTip1.SetToolTip(lblQNHinches, Format(Metar.Pressure.QNH * 0.7500616827042, "00") & " mm/Hg")

        ' QFE is estimated by taking 1 hPa off QNH for every 27 ft of runway elevation. For
        ' example, 1350 ft gives 50, so QNH 1013 gives QFE 963. An elevation of -9999 means
        ' unknown and leaves that side blank.
        If nRwy1ElevationFeet <> -9999 Then
            xRWYdiff = CInt(nRwy1ElevationFeet / 27)
            xRWYp = Metar.Pressure.QNH - xRWYdiff
            If dd(1).Active Then 'Solo dato QFE.Abilitato
                lblQFEleft.Text = Format(xRWYp, "000") : lblQFEleftIn.Text = Format(xRWYp * 0.0295301, "00.00")
                ToolTip1.SetToolTip(lblQFEleft, Format(xRWYp * 0.7500616827042, "00 mm/Hg"))
                ToolTip1.SetToolTip(lblQFEleftIn, Format(xRWYp * 0.7500616827042, "00") & " mm/Hg")
                lblQFEetiLeft.BackColor = c_BrightBack
            End If
        End If
        If nRwy2ElevationFeet <> -9999 Then
            xRWYdiff = CInt(nRwy2ElevationFeet / 27)
            xRWYp = Metar.Pressure.QNH - xRWYdiff
            If dd(2).Active Then 'Solo dato QFE.Abilitato
                lblQFEright.Text = Format(xRWYp, "000") : lblQFErightIn.Text = Format(xRWYp * 0.0295301, "00.00")
                ToolTip1.SetToolTip(lblQFEright, Format(xRWYp * 0.7500616827042, "00 mm/Hg"))
                ToolTip1.SetToolTip(lblQFErightIn, Format(xRWYp * 0.7500616827042, "00") & " mm/Hg")
                lblQFEetiRight.BackColor = c_BrightBack
            End If
        End If
        lblEtiQNH.BackColor = c_BrightBack

        ' GetTA and GetTL work from the station and QNH. A negative result is shown as "....".
        Dim lTR As Long = GetTA(Metar.ICAO, Metar.Pressure.QNH)
        Dim lFL As Integer = GetTL(Metar.ICAO, lTR, Metar.Pressure.QNH)
        lblTA.Text = IIf(lTR < 0, "....", Format(lTR, "0"))
        lblTL.Text = IIf(lFL < 0, "....", "FL " & Format(lFL, "0"))

nopatmosphere:
        '****************************Sommario.Temperature

        If Not bMDIsMissing Then
            lblTempC.Text = Format(Metar.Temperature, "+0;-0;0") & " "
            lblTempF.Text = Format(CInt(GetFahrenheitForCelsius(Metar.Temperature)), "+0;-0;0") & " "

            ' Temperature shows unless the pair was "/////" or "XX/XX". The dew point and density
            ' altitude also need a real dew point.
            If Not bIsFictions Then
                lblDewpointC.Text = Format(Metar.DewPoint, "+0;-0;0") & " " : lblDewPointF.Text = Format(CInt(GetFahrenheitForCelsius(Metar.DewPoint)), "+0;-0;0") & " "
                Dim dDensityAltitude As Double
                Try
                    ' Runway 1 elevation is passed in metres (feet / 3.2808). A throw sets -9999,
                    ' and -10^32 is also treated as no result.
                    dDensityAltitude = Density_Altitude(nRwy1ElevationFeet / 3.2808, Metar.Pressure.QNH, Metar.Temperature, Metar.DewPoint)
                Catch ex As Exception
                    dDensityAltitude = -9999
                End Try
                If dDensityAltitude <> -9999 And dDensityAltitude <> -10 ^ 32 Then
                    ' The result is converted back to feet and rounded to hundreds. For example,
                    ' 1234 m gives 4048.5 ft, then 40.485, which CInt makes 40, shown as 4000.
                    lblDensity.Text = Format(CInt((dDensityAltitude * 3.2808) / 100) * 100, "0")
                    lblEtiDensity.BackColor = c_BrightBack
                End If
                lblEtiDewpoint.BackColor = c_BrightBack
            End If
            lblEtiTemp.BackColor = c_BrightBack
        End If

        '****************************Sommario.Nubi
        If Metar.Clouds.Count > 0 Then DecodeClouds(Metar.Clouds.Item(0), lblCloudType1, lblCloudFt1)
        ' Only the first three cloud layers are shown. Layers 2 and 3 are blanked when the report
        ' has fewer.
        If Metar.Clouds.Count > 1 Then DecodeClouds(Metar.Clouds.Item(1), lblCloudType2, lblCloudFt2) Else lblCloudType2.Text = "" : lblCloudFt2.Text = ""
        If Metar.Clouds.Count > 2 Then DecodeClouds(Metar.Clouds.Item(2), lblCloudType3, lblCloudFt3) Else lblCloudType3.Text = "" : lblCloudFt3.Text = ""
        '****************************Sommario.Fenomens
        Dim sOtherWX As String = ""
        Dim sWX As String = ""

        ' Every phenomenon token is joined into sOtherWX, which shows as typed, and sWX gets the
        ' English version after "=>".
        If Metar.Phenomens.Count > 0 Then
            For nY As Integer = 0 To Metar.Phenomens.Count - 1
                For nZ As Integer = 0 To Metar.Phenomens.Item(nY).Count - 1
                    sOtherWX = sOtherWX & Metar.Phenomens.Item(nY).Item(nZ).ToString & " "
                Next
            Next

            sWX = " " & sOtherWX & " "
            ' Compound codes and the spaced " VC SH " are replaced before their two-letter parts,
            ' or "TSRA" would become "thunderstorm rain". Replace is case-sensitive, so the
            ' lowercase words already inserted are never rewritten by later codes.
            sWX = sWX.Replace(" VC SH ", " nearby shower ")
            sWX = sWX.Replace("SNRA", "snow and rain")
            sWX = sWX.Replace("TSGR", "thunderstorm and hail")
            sWX = sWX.Replace("TSGS", "thunderstorm and small hail")
            sWX = sWX.Replace("TSRA", "thunderstorm and rain")
            sWX = sWX.Replace("VC", "nearby")
            sWX = sWX.Replace("BC", "patches of")
            sWX = sWX.Replace("BL", "blowing")
            sWX = sWX.Replace("DR", "low drifting")
            sWX = sWX.Replace("FZ", "freezing")
            sWX = sWX.Replace("MI", "shallow")
            sWX = sWX.Replace("PR", "partial")
            sWX = sWX.Replace("SH", "shower of")
            sWX = sWX.Replace("TS", "thunderstorm")
            sWX = sWX.Replace("BR", "mist")
            sWX = sWX.Replace("DU", "dust")
            sWX = sWX.Replace("DZ", "drizzle")
            sWX = sWX.Replace("FG", "fog")
            sWX = sWX.Replace("FU", "smoke")
            sWX = sWX.Replace("GR", "hail")
            sWX = sWX.Replace("GS", "small hail")
            sWX = sWX.Replace("HZ", "haze")
            sWX = sWX.Replace("IC", "ice crystals")
            sWX = sWX.Replace("PL", "ice pellets")
            sWX = sWX.Replace("PO", "dust whirls")
            sWX = sWX.Replace("PY", "spray")
            sWX = sWX.Replace("RA", "rain")
            sWX = sWX.Replace("SA", "sand")
            sWX = sWX.Replace("SH", "shower")
            sWX = sWX.Replace("SN", "snow")
            sWX = sWX.Replace("SG", "snow grains")
            sWX = sWX.Replace("SQ", "squall")
            sWX = sWX.Replace("UP", "unknown phenomenon")
            sWX = sWX.Replace("VA", "volcanic ash")
            sWX = sWX.Replace("FC", "funnel cloud")
            sWX = sWX.Replace("SS", "sand storm")
            sWX = sWX.Replace("DS", "dust storm")
            sWX = sWX.Replace("TS", "thunderstorm")
        End If
        ' CAVOK is checked in the raw text, because the decoder output used above does not carry
        ' it as a phenomenon.
        If sMetar.IndexOf("CAVOK") >= 0 Then sWX = sWX & " CAVOK"

        lblPhenoms.Text = sOtherWX + IIf(sOtherWX <> "", " => ", "") + sWX.Trim
        If lblPhenoms.Text.Trim <> "" Then lblEtiWX.BackColor = c_BrightBack
        ToolTip1.SetToolTip(lblPhenoms, sOtherWX.Trim)

        '****************************Sommario.RVR
        Dim sRVR As String
        If Metar.Visibility.Runways.Count > 0 Then
            For nY As Integer = 0 To Metar.Visibility.Runways.Count - 1
                ' Each RVR entry is matched against Rwy(1) and Rwy(2). The first match fills that
                ' side, and Exit For stops the entry from also being checked against the other
                ' runway.
                For nCurrentRWY As Integer = 1 To 2
                    If Metar.Visibility.Runways(nY).Runway = Rwy(nCurrentRWY) Then
                        sRVR = ""
                        ' A variable RVR reads as "min VRB [</>] max". The < or > before the
                        ' second value comes from the variable restriction. A fixed RVR puts the
                        ' prefix before its single distance.
                        If Metar.Visibility.Runways.Item(nY).VariableDistance.HasValue Then
                            sRVR = Metar.Visibility.Runways.Item(nY).Distance.ToString & " VRB "
                            Select Case Metar.Visibility.Runways.Item(nY).DeviceVariableMeasurementRestriction
                                Case ENG.WMOCodes.Types.RunwayVisibility.eDeviceMeasurementRestriction.LowerThan : sRVR = sRVR & "< "
                                Case ENG.WMOCodes.Types.RunwayVisibility.eDeviceMeasurementRestriction.GreaterThan : sRVR = sRVR & "> "
                            End Select
                            sRVR = sRVR & Metar.Visibility.Runways.Item(nY).VariableDistance.ToString
                        Else
                            Select Case Metar.Visibility.Runways.Item(nY).DeviceMeasurementRestriction
                                Case ENG.WMOCodes.Types.RunwayVisibility.eDeviceMeasurementRestriction.LowerThan : sRVR = sRVR & "< "
                                Case ENG.WMOCodes.Types.RunwayVisibility.eDeviceMeasurementRestriction.GreaterThan : sRVR = sRVR & "> "
                            End Select
                            sRVR = sRVR & Metar.Visibility.Runways.Item(nY).Distance.ToString
                        End If
                        Select Case Metar.Visibility.Runways(nY).Tendency
                            Case ENG.WMOCodes.Types.RunwayVisibility.eTendency.Decreasing : sRVR = sRVR & " DECR"
                            Case ENG.WMOCodes.Types.RunwayVisibility.eTendency.NoChange : sRVR = sRVR & " NO CHG"
                            Case ENG.WMOCodes.Types.RunwayVisibility.eTendency.Increasing : sRVR = sRVR & " INCR"
                        End Select
                        If nCurrentRWY = 1 Then
                            lblRVRLeft.Text = sRVR.Trim
                            lblRVRleftUnit.Text = Metar.Visibility.Runways.Item(nY).Unit.ToString
                            lblRVRetiLeft.BackColor = c_BrightBack
                        Else
                            lblRVRright.Text = sRVR.Trim
                            lblRVRrightUnit.Text = Metar.Visibility.Runways.Item(nY).Unit.ToString
                            lblRVRetiRight.BackColor = c_BrightBack
                        End If
                        Exit For
                    End If
                Next
            Next
        End If
        '****************************Sommario.Other
        Dim sOther$ = ""
        Dim sOtherDirection$ = ""
        If Metar.Visibility.OtherDirectionSpecification.HasValue Then
            Dim sDirectionSpec$ = Metar.Visibility.OtherDirectionSpecification.ToString
            ' Each letter of the direction is mapped on its own and joined, so "NE" becomes
            ' "northeast". The unit is borrowed from lblVISum, which was set in the visibility
            ' section above.
            For i As Integer = 0 To sDirectionSpec.Length - 1
                Dim sChar$ = sDirectionSpec.Substring(i, 1)
                Select Case sChar
                    Case "S"
                        sOtherDirection = sOtherDirection & "south"
                    Case "N"
                        sOtherDirection = sOtherDirection & "north"
                    Case "E"
                        sOtherDirection = sOtherDirection & "east"
                    Case "W"
                        sOtherDirection = sOtherDirection & "west"
                End Select
            Next
            sOther = sOther & "visibility " & sOtherDirection & " " & Metar.Visibility.OtherDistance.ToString & " " & lblVISum.Text
        End If
        'SunSet-Rise_ISAMETAR
        Dim nALBA As Integer = 0
        Dim nTRAMONTO As Integer = 0
        Dim nDiffG As Integer = 0
        ' The sun times are worked out for the observation day at the airport's position. Negative
        ' results skip the line.
        Sunrise_Sunset(Apt.Latitude, Apt.Longitude, dObservation.Day, dObservation.Month, dObservation.Year, nALBA, nTRAMONTO, nDiffG)
        'Updtate 1.2.14
        If nALBA > -1 And nTRAMONTO > -1 Then
            Dim dALBA As Date
            Dim dTRAMONTO As Date
            dALBA = DateAdd(DateInterval.Minute, nALBA, DateSerial(dObservation.Year, dObservation.Month, dObservation.Day))
            dTRAMONTO = DateAdd(DateInterval.Minute, nTRAMONTO, DateSerial(dObservation.Year, dObservation.Month, dObservation.Day))
            ' nALBA and nTRAMONTO are minutes after midnight on the observation day. nDiffG of -1
            ' or 1 moves sunrise back or sunset forward a day. Only HH:mm is shown, so this
            ' changes the date but not the text.
            If nDiffG = -1 Then dALBA = DateAdd(DateInterval.Day, -1, dALBA)
            If nDiffG = 1 Then dTRAMONTO = DateAdd(DateInterval.Day, 1, dTRAMONTO)
            sOther = sOther + IIf(sOther <> "", " / ", "") + " Sun Rise/Set: " + Format(dALBA, "HH") + ":" + Format(dALBA, "mm") + "UTC - " + Format(dTRAMONTO, "HH") + ":" + Format(dTRAMONTO, "mm") + "UTC"
        End If
        If sOther <> "" Then lblEtiInfo.BackColor = c_BrightBack
        lblOther.Text = sOther.Trim
        'RMK
        Dim sRMK As String = ""
        ' Taking the text from 3 characters past "RMK " and trimming it leaves just the remark
        ' text. It is found only when "RMK " is past the start of the raw report.
        If sMetar.IndexOf("RMK ") > 0 Then sRMK = sRMK & sMetar.Substring(sMetar.IndexOf("RMK ") + 3).Trim : lblEtiRMK.BackColor = c_BrightBack
        lblRMK.Text = sRMK
        ' A bright lblMetar background marks that the full decode finished. The error path leaves
        ' it red.
        lblMetar.BackColor = c_BrightBack
    End Sub

End Class
