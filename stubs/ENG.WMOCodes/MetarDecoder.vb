' Stand-in for the ENG.WMOCodes METAR decoder library, written from the program's callers
' (frmAWOS ApplyMetar and DecodeClouds): it decodes the METAR groups they read.

Namespace ENG.WMOCodes.Types.Common
    Public Enum eSpeedUnit
        Knot
        KilometerPerHour
        MeterPerSecond
        MilesPerHour
    End Enum

    Public Enum eDistanceUnit
        Meter
        Kilometer
        StatuteMile
        Feet
    End Enum
End Namespace

Namespace ENG.WMOCodes.Types
    Public Class DayTime
        Public Property Day As Integer
        Public Property Hour As Integer
        Public Property Minute As Integer
    End Class

    Public Class WindVariability
        Public Property FromDirection As Integer
        Public Property ToDirection As Integer
    End Class

    Public Class Wind
        Public Property Direction As Integer
        Public Property Speed As Integer?
        Public Property GustSpeed As Integer?
        Public Property Unit As Common.eSpeedUnit
        Public Property IsCalm As Boolean
        Public Property IsVariable As Boolean
        ' Set by a dddVddd group; Nothing otherwise.
        Public Property Variability As WindVariability

        Public ReadOnly Property IsVarying As Boolean
            Get
                Return Variability IsNot Nothing
            End Get
        End Property
    End Class

    Public Enum eDirection
        N
        NE
        E
        SE
        S
        SW
        W
        NW
    End Enum

    Public Class Visibility
        Public Property Distance As Double?
        Public Property DistanceUnit As Common.eDistanceUnit
        Public Property OtherDistance As Integer?
        Public Property OtherDirectionSpecification As eDirection?
        Public Property Runways As New List(Of RunwayVisibility)
    End Class

    Public Class RunwayVisibility
        Public Enum eDeviceMeasurementRestriction
            none
            LowerThan
            GreaterThan
        End Enum

        Public Enum eTendency
            none
            Decreasing
            NoChange
            Increasing
        End Enum

        Public Property Runway As String
        Public Property Distance As Integer
        Public Property VariableDistance As Integer?
        Public Property DeviceMeasurementRestriction As eDeviceMeasurementRestriction
        Public Property DeviceVariableMeasurementRestriction As eDeviceMeasurementRestriction
        Public Property Tendency As eTendency
        Public Property Unit As Common.eDistanceUnit
    End Class

    Public Class Pressure
        ' QNH in whole hPa.
        Public Property QNH As Integer
    End Class

    Public Class Cloud
        Public Enum eType
            FEW = 1
            SCT
            BKN
            OVC
            VV
        End Enum

        Public Property [Type] As eType
        ' Base in hundreds of feet, as in the report.
        Public Property Height As Integer
        Public Property IsCB As Boolean
        Public Property IsTCU As Boolean

        Public Function GetAltitudeIn(ByVal unit As Common.eDistanceUnit) As Double
            Dim ft As Double = Height * 100
            Select Case unit
                Case Common.eDistanceUnit.Meter : Return ft * 0.3048
                Case Common.eDistanceUnit.Kilometer : Return ft * 0.0003048
                Case Common.eDistanceUnit.StatuteMile : Return ft / 5280
            End Select
            Return ft
        End Function
    End Class
End Namespace

Namespace ENG.WMOCodes.Codes
    Public Class Metar
        Public Property ICAO As String
        Public Property [Date] As Types.DayTime
        ' True for a report whose body is NIL; the other values are then empty.
        Public Property IsMissing As Boolean
        Public Property Wind As Types.Wind
        Public Property Visibility As New Types.Visibility
        Public Property Pressure As Types.Pressure
        ' Whole degrees Celsius.
        Public Property Temperature As Integer
        Public Property DewPoint As Integer
        Public Property Clouds As New List(Of Types.Cloud)
        ' One entry per weather group, holding its codes: "-SHRA" gives "-", "SH", "RA".
        Public Property Phenomens As New List(Of List(Of String))
    End Class
End Namespace

Namespace ENG.WMOCodes.Decoders
    Public Class MetarDecoder
        Private Const WX As String = "MI|BC|PR|DR|BL|SH|TS|FZ|DZ|RA|SN|SG|IC|PL|GR|GS|UP|BR|FG|FU|VA|DU|SA|HZ|PY|PO|SQ|FC|SS|DS"

        ''' <summary>
        ''' Decodes "METAR " followed by a report. Decoding stops at NOSIG, BECMG, TEMPO or RMK. A
        ''' report it cannot read throws an exception whose Message says what is wrong.
        ''' </summary>
        Public Function Decode(ByVal text As String) As Codes.Metar
            Dim g As New List(Of String)(text.Trim.TrimEnd("="c).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
            ' A whole number of miles and its fraction ("1 1/2SM") become one group.
            For k As Integer = g.Count - 2 To 0 Step -1
                If Regex.IsMatch(g(k), "^\d$") AndAlso Regex.IsMatch(g(k + 1), "^\d/\d+SM$") Then g(k) &= " " & g(k + 1) : g.RemoveAt(k + 1)
            Next

            Dim m As New Codes.Metar
            Dim i As Integer = 0
            Do While i < g.Count AndAlso (g(i) = "METAR" OrElse g(i) = "SPECI" OrElse g(i) = "COR")
                i += 1
            Loop
            If i >= g.Count OrElse Not Regex.IsMatch(g(i), "^[A-Z][A-Z0-9]{3}$") Then Throw New FormatException("METAR without station code.")
            m.ICAO = g(i)
            i += 1
            Dim r As Match = Nothing
            If i >= g.Count OrElse Not Fits(g(i), "^(\d\d)(\d\d)(\d\d)Z$", r) Then Throw New FormatException("METAR " & m.ICAO & " without day and time group.")
            m.Date = New Types.DayTime With {.Day = CInt(r.Groups(1).Value), .Hour = CInt(r.Groups(2).Value), .Minute = CInt(r.Groups(3).Value)}

            For i = i + 1 To g.Count - 1
                Dim s As String = g(i)
                If s = "NIL" Then
                    m.IsMissing = True
                    Return m
                ElseIf s = "NOSIG" OrElse s = "BECMG" OrElse s = "TEMPO" OrElse s = "RMK" Then
                    Exit For
                ElseIf s = "WS" Then
                    ' Wind shear: "WS R27", "WS RWY27" or "WS ALL RWY".
                    Do While i + 1 < g.Count AndAlso Regex.IsMatch(g(i + 1), "^(ALL|RWY|R(WY)?\d\d[LRC]?)$")
                        i += 1
                    Loop
                ElseIf Regex.IsMatch(s, "^(AUTO|COR|CAVOK|NSC|SKC|CLR|NCD|NSW|RE[A-Z]+|R\d\d[LRC]?/(\d{6}|CLRD\d\d))$") Then
                    ' Groups with nothing the callers read (CAVOK leaves Distance empty).
                ElseIf Fits(s, "^(\d{3}|VRB)(\d{2,3})(?:G(\d{2,3}))?(KT|KMH|MPS|MPH)$", r) Then
                    Dim w As New Types.Wind With {.Speed = CInt(r.Groups(2).Value), .IsVariable = r.Groups(1).Value = "VRB"}
                    If Not w.IsVariable Then w.Direction = CInt(r.Groups(1).Value)
                    If r.Groups(3).Success Then w.GustSpeed = CInt(r.Groups(3).Value)
                    w.IsCalm = r.Groups(1).Value = "000" AndAlso CInt(r.Groups(2).Value) = 0
                    w.Unit = Array.IndexOf(New String() {"KT", "KMH", "MPS", "MPH"}, r.Groups(4).Value)
                    m.Wind = w
                ElseIf m.Wind IsNot Nothing AndAlso Fits(s, "^(\d{3})V(\d{3})$", r) Then
                    m.Wind.Variability = New Types.WindVariability With {.FromDirection = CInt(r.Groups(1).Value), .ToDirection = CInt(r.Groups(2).Value)}
                ElseIf Fits(s, "^(\d{4})(NDV)?$", r) Then
                    m.Visibility.Distance = CInt(r.Groups(1).Value)
                    m.Visibility.DistanceUnit = Types.Common.eDistanceUnit.Meter
                ElseIf Fits(s, "^(\d{4})(N|NE|E|SE|S|SW|W|NW)$", r) Then
                    m.Visibility.OtherDistance = CInt(r.Groups(1).Value)
                    m.Visibility.OtherDirectionSpecification = [Enum].Parse(GetType(Types.eDirection), r.Groups(2).Value)
                ElseIf Fits(s, "^(?:(\d) )?[MP]?(\d+)(?:/(\d+))?SM$", r) Then
                    Dim d As Double = CInt(r.Groups(2).Value)
                    If r.Groups(3).Success Then d /= CInt(r.Groups(3).Value)
                    If r.Groups(1).Success Then d += CInt(r.Groups(1).Value)
                    m.Visibility.Distance = d
                    m.Visibility.DistanceUnit = Types.Common.eDistanceUnit.StatuteMile
                ElseIf Fits(s, "^R(\d\d[LRC]?)/([MP]?)(\d{4})(?:V([MP]?)(\d{4}))?(FT)?/?([UDN]?)$", r) Then
                    ' The enums' order follows the strings: "" none, M LowerThan, P GreaterThan;
                    ' "" none, D Decreasing, N NoChange, U Increasing.
                    Dim rv As New Types.RunwayVisibility With {.Runway = r.Groups(1).Value, .Distance = CInt(r.Groups(3).Value)}
                    rv.DeviceMeasurementRestriction = " MP".IndexOf(r.Groups(2).Value)
                    If r.Groups(5).Success Then
                        rv.VariableDistance = CInt(r.Groups(5).Value)
                        rv.DeviceVariableMeasurementRestriction = " MP".IndexOf(r.Groups(4).Value)
                    End If
                    rv.Tendency = " DNU".IndexOf(r.Groups(7).Value)
                    rv.Unit = If(r.Groups(6).Success, Types.Common.eDistanceUnit.Feet, Types.Common.eDistanceUnit.Meter)
                    m.Visibility.Runways.Add(rv)
                ElseIf Fits(s, "^(\+|-)?(VC)?((?:" & WX & ")+)$", r) Then
                    Dim parts As New List(Of String)
                    If r.Groups(1).Success Then parts.Add(r.Groups(1).Value)
                    If r.Groups(2).Success Then parts.Add("VC")
                    For k As Integer = 0 To r.Groups(3).Value.Length - 1 Step 2
                        parts.Add(r.Groups(3).Value.Substring(k, 2))
                    Next
                    m.Phenomens.Add(parts)
                ElseIf Fits(s, "^(FEW|SCT|BKN|OVC|VV)(\d{3}|/*)(CB|TCU)?/*$", r) Then
                    ' A layer with an unknown base ("BKN///") is accepted but not listed.
                    If r.Groups(2).Value <> "" AndAlso Not r.Groups(2).Value.StartsWith("/") Then
                        m.Clouds.Add(New Types.Cloud With {.Type = Array.IndexOf(New String() {"", "FEW", "SCT", "BKN", "OVC", "VV"}, r.Groups(1).Value),
                            .Height = CInt(r.Groups(2).Value), .IsCB = r.Groups(3).Value = "CB", .IsTCU = r.Groups(3).Value = "TCU"})
                    End If
                ElseIf Fits(s, "^(M?\d\d)/(M?\d\d)?$", r) Then
                    m.Temperature = CInt(r.Groups(1).Value.Replace("M", "-"))
                    If r.Groups(2).Success Then m.DewPoint = CInt(r.Groups(2).Value.Replace("M", "-"))
                ElseIf Fits(s, "^Q(\d{4})$", r) Then
                    If m.Pressure Is Nothing Then m.Pressure = New Types.Pressure With {.QNH = CInt(r.Groups(1).Value)}
                ElseIf Fits(s, "^A(\d{4})$", r) Then
                    If m.Pressure Is Nothing Then m.Pressure = New Types.Pressure With {.QNH = CInt(Math.Round(CInt(r.Groups(1).Value) / 100 / 0.0295301))}
                Else
                    Throw New FormatException("METAR " & m.ICAO & ": group " & s & " not recognised.")
                End If
            Next
            ' The callers read wind and pressure from every report that is not NIL.
            If m.Wind Is Nothing Then Throw New FormatException("METAR " & m.ICAO & " without wind group.")
            If m.Pressure Is Nothing Then Throw New FormatException("METAR " & m.ICAO & " without pressure group.")
            Return m
        End Function

        Private Shared Function Fits(ByVal s As String, ByVal pattern As String, ByRef r As Match) As Boolean
            r = Regex.Match(s, pattern)
            Return r.Success
        End Function
    End Class
End Namespace
