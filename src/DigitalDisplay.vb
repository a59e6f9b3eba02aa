''' <summary>
''' Paints a square wind display on a PictureBox: a ring of 36 ten-degree segments with a compass
''' scale, a runway bar with both designators, a wind and gust arrow, and boxed readouts for
''' direction, speed, gust, head/tail wind, cross wind and a variable-direction range. Every public
''' setter stores its value and calls Refresh, so the Paint handler rebuilds the whole picture
''' through DrawDisplay and no drawn state is kept between paints. Resize keeps the control square
''' and calls CalculateSegments, which rebuilds the segment pie paths and the inner circle region
''' that DrawDisplay needs before it can paint. Wind values arrive as strings and are parsed with
''' Val during drawing. GetHeadTailWind and GetCrossWind split the wind against the runway heading,
''' and every readout box is filled through FillRoundedRectangle.
''' </summary>
Public Class DigitalDisplay
    Inherits PictureBox

    ''' <summary>
    ''' When False, DrawDisplay lights no segment and draws no runway, arrow or corner box, and the
    ''' two main readouts show "..." or, with bError set, "Err" and "Dcd".
    ''' </summary>
    Dim bActive As Boolean = False
    ''' <summary>
    ''' Changes the readout text only while inactive, but it always turns the main readout text red
    ''' and always hides the gust box.
    ''' </summary>
    Dim bError As Boolean = False
    Dim fDigitFontName As String = "Digital-7 Mono"
    Dim fLabelFontName As String = "Microsoft Sans Serif"
    ''' <summary>
    ''' Fraction of the width left as a margin outside the segment ring; CalculateSegments and the
    ''' arrow radius in DrawDisplay both use it.
    ''' </summary>
    Dim m_BorderPercent As Single = 0.1
    ''' <summary>
    ''' Ring thickness as a fraction of the ring rectangle's width; it also shortens the arrow
    ''' radius in DrawDisplay.
    ''' </summary>
    Dim m_SegmentsPercent As Single = 0.05
    Dim m_ArrowColor As Color = Color.Red
    Dim m_ScaleColor As Color = Color.White
    ''' <summary>
    ''' Colour of unlit segments and the dial fill, and the base that GetLighterColor shades for
    ''' every readout box gradient and for the faint "8" digits behind the text.
    ''' </summary>
    Dim m_InactiveColor As Color = Color.Black
    Dim m_ActiveColor As Color = Color.Lime
    Dim m_GustColor As Color = Color.Red
    ''' <summary>
    ''' The constructor copies this into BackColor, but the setter does not, so later changes show
    ''' only in the runway bar, which is drawn 20 lighter than this colour.
    ''' </summary>
    Dim m_BackGroundColor As Color = Color.FromArgb(40, 40, 40)

    Public Property BackgroundColor() As Color
        Get
            Return m_BackGroundColor
        End Get
        Set(ByVal value As Color)
            m_BackGroundColor = value
            Refresh()
        End Set
    End Property
    Public Property ActiveColor() As Color
        Get
            Return m_ActiveColor
        End Get
        Set(ByVal value As Color)
            m_ActiveColor = value
            Refresh()
        End Set
    End Property
    Public Property ArrowColor() As Color
        Get
            Return m_ArrowColor
        End Get
        Set(ByVal value As Color)
            m_ArrowColor = value
            Refresh()
        End Set
    End Property

    Public Property InactiveColor() As Color
        Get
            Return m_InactiveColor
        End Get
        Set(ByVal value As Color)
            m_InactiveColor = value
            Refresh()
        End Set
    End Property

    Public Property ScaleColor() As Color
        Get
            Return m_ScaleColor
        End Get
        Set(ByVal value As Color)
            m_ScaleColor = value
            Refresh()
        End Set
    End Property
    Public Property GustColor() As Color
        Get
            Return m_GustColor
        End Get
        Set(ByVal value As Color)
            m_GustColor = value
            Refresh()
        End Set
    End Property
    ''' <summary>
    ''' Gates segments, runway, arrow and corner boxes; the setter repaints at once.
    ''' </summary>
    Public Property Active() As Boolean
        Get
            Return bActive
        End Get
        Set(ByVal value As Boolean)
            bActive = value
            Refresh()
        End Set
    End Property
    Public Property DisplayError() As Boolean
        Get
            Return bError
        End Get
        Set(ByVal value As Boolean)
            bError = value
            Refresh()
        End Set
    End Property
    Public Property DigitFontName() As String
        Get
            Return fDigitFontName
        End Get
        Set(ByVal value As String)
            fDigitFontName = value
            Refresh()
        End Set
    End Property
    Public Property LabelFontName() As String
        Get
            Return fLabelFontName
        End Get
        Set(ByVal value As String)
            fLabelFontName = value
            Refresh()
        End Set
    End Property
    ''' <summary>
    ''' Direction in degrees as text; a non-numeric value makes DrawDisplay treat the wind as
    ''' variable and show "VRB".
    ''' </summary>
    Private m_Direction As String = ""
    ''' <summary>
    ''' Both range ends must be non-empty before the range segments and the two top corner boxes are
    ''' drawn.
    ''' </summary>
    Private mVrbDirectionFrom As String = ""
    Private mVrbDirectionTo As String = ""
    ''' <summary>
    ''' Read with Val, so a value of 0 or a non-numeric value counts as calm: no lit segment, no
    ''' arrow, and "Calm" in the speed box.
    ''' </summary>
    Public Property Speed As String
        Set(ByVal value As String)
            m_Speed = value
            Refresh()
        End Set
        Get
            Return m_Speed
        End Get
    End Property
    ''' <summary>
    ''' Any non-empty value adds the gust arrow and raises the text block by an extra half line; the
    ''' gust box itself also needs Val(Gust) to be non-zero.
    ''' </summary>
    Public Property Gust As String
        Set(ByVal value As String)
            m_Gust = value
            Refresh()
        End Set
        Get
            Return m_Gust
        End Get
    End Property

    Private m_SpeedMeasure As String = "kt"
    Public Property SpeedMeasure As String
        Set(ByVal value As String)
            m_SpeedMeasure = value
            Refresh()
        End Set
        Get
            Return m_SpeedMeasure
        End Get
    End Property

    Public Property Direction As String
        Set(ByVal value As String)
            m_Direction = value
            Refresh()
        End Set
        Get
            Return m_Direction
        End Get
    End Property
    Public Property VRBDirectionFrom As String
        Set(ByVal value As String)
            mVrbDirectionFrom = value
            Refresh()
        End Set
        Get
            Return mVrbDirectionFrom
        End Get
    End Property
    Public Property VRBDirectionTo As String
        Set(ByVal value As String)
            mVrbDirectionTo = value
            Refresh()
        End Set
        Get
            Return mVrbDirectionTo
        End Get
    End Property
    Private mHeadTailWind As Integer
    Private mCrossWind As Integer
    ''' <summary>
    ''' Runway in tens of degrees; -1 means none, and DrawDisplay draws the runway and wind
    ''' components only for values 0 to 36.
    ''' </summary>
    Private m_Rwy As Integer = -1
    Private m_Speed As String = ""
    Private m_Gust As String = ""

    ''' <summary>
    ''' Zero is stored as 36 so the heading becomes 360; for example, 27 gives a heading of 270 in
    ''' DrawDisplay.
    ''' </summary>
    Public Property Runway As Integer
        Set(ByVal value As Integer)
            m_Rwy = value
            If m_Rwy = 0 Then m_Rwy = 36
            Refresh()
        End Set
        Get
            Return m_Rwy
        End Get
    End Property
    ''' <summary>
    ''' CalculateSegments must run before the first paint because DrawDisplay fills segmentPaths and
    ''' clips with innerBackgroundRegion.
    ''' </summary>
    Public Sub New(ByVal w As Integer, ByVal h As Integer)
        Size = New Size(w, h)
        BackColor = m_BackGroundColor
        CalculateSegments()
        Invalidate()
    End Sub
    ''' <summary>
    ''' Each paint redraws everything from the current field values.
    ''' </summary>
    Private Sub Display_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        DrawDisplay(e.Graphics)
    End Sub

    ''' <summary>
    ''' Shrinks the longer side to match the shorter, so 300 by 200 becomes 200 by 200; the segment
    ''' paths are rebuilt for the new size before the repaint.
    ''' </summary>
    Private Sub Display_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Height > Width Then
            Height = Width
        Else
            Width = Height
        End If
        CalculateSegments()
        Invalidate()
    End Sub

    ''' <summary>
    ''' Draws in layers: the ring and scale outside the inner circle, then the dial, runway and
    ''' arrows, then the stacked readout boxes in the centre and the wind boxes in the corners.
    ''' Later layers cover earlier ones, so this order must be kept.
    ''' </summary>
    Public Sub DrawDisplay(ByRef g As Graphics)
        Dim val2 As Integer
        Dim val1 As Integer
        Dim angle, basex, basey As Single
        Dim scaleFont, lblfont As Font
        Dim ic As Integer
        Dim rad As Single
        Dim r As RectangleF
        Dim pth As Drawing2D.GraphicsPath
        Dim vrbfrTo As Integer = -1
        Dim lineColor As Color
        Dim pen_width As Integer
        Dim pos_x As Single
        Dim pos_h As Single
        Dim pos_z As Long
        Dim pos_t As Long
        Dim lgBrush As Drawing2D.PathGradientBrush
        Dim crdirN As Integer
        Dim crdirE As Integer
        Dim crdirS As Integer
        Dim crdirW As Integer
        Dim strtxt As String
        Dim txtformat As StringFormat
        Dim fontbrush As Brush
        Dim sSize As SizeF
        Dim nHeadTailWind As Integer
        Dim nCrossWind As Integer
        Dim lmt As Single
        Dim did As Integer
        Dim txt_x As Single
        Dim txt_y As Single
        Dim vrbfrTo_X1 As Integer
        Dim vrbfrTo_X2 As Integer
        Dim arrLen As Integer
        Dim rwytxtpath As Drawing2D.GraphicsPath
        Dim rwytxtangle As Integer
        Dim rwytxtmatrix As Drawing2D.Matrix
        Dim rwyheading As Single
        Dim rwyarr As Pen
        Dim mtx As String
        Dim tsize As Integer
        Dim msize As Integer
        Dim vrdtmp As Integer

        ' f is the lit segment number 1 to 36: "275" gives 27, and "005" gives 0, which becomes
        ' 36. A non-numeric direction or an inactive display gives -1, which is drawn as variable
        ' wind.
        Dim f As Integer = -1
        If IsNumeric(Direction) Then f = CInt(Val(Direction) \ 10)
        If f = 0 Then f = 36
        If Not Active Then f = -1

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Clips out the inner circle so the ring fill and the scale labels land only between the
        ' ring and the edge; ResetClip further down lifts this before the centre is drawn.
        g.ExcludeClip(innerBackgroundRegion)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

        ' The scale centre sits at 49.7% of each side, slightly up and left of the true centre.
        basex = ClientSize.Width * 0.497
        basey = ClientSize.Height * 0.497

        'erase all segments
        For ic = 1 To 36
            ' Every segment is first painted unlit so that only the ones chosen below show as lit.
            g.FillPath(New SolidBrush(m_InactiveColor), segmentPaths(ic))
        Next
        If Active And Val(Speed) > 0 Then
            'show active segment(s)
            'a known direction lights a single segment, a variable direction lights every 3rd segment
            If f = -1 Then
                ' Lights segments 1, 4, 7 through 34, twelve in all, to mark a wind with no single
                ' direction.
                For ic = 1 To 36 Step 3
                    g.FillPath(New SolidBrush(m_ActiveColor), segmentPaths(ic))
                Next
            Else
                g.FillPath(New SolidBrush(m_ActiveColor), segmentPaths(f))
            End If
            If VRBDirectionFrom <> "" And VRBDirectionTo <> "" Then
                ' Walks clockwise from the From segment to the To segment, wrapping 36 to 1. For
                ' example, 340 to 020 lights 34, 35, 36, 1, 2. The loop ends only on reaching the
                ' To segment, so both ends map to 1..36: 000-009 give 0, which becomes 36.
                vrbfrTo_X1 = CInt(Val(VRBDirectionFrom) \ 10)
                vrbfrTo_X2 = CInt(Val(VRBDirectionTo) \ 10)
                If vrbfrTo_X1 = 0 Then vrbfrTo_X1 = 36
                If vrbfrTo_X2 = 0 Then vrbfrTo_X2 = 36
                did = vrbfrTo_X1
                Do While True
                    g.FillPath(New SolidBrush(m_ActiveColor), segmentPaths(did))
                    If did = vrbfrTo_X2 Then Exit Do
                    did = did + 1
                    If did > 36 Then did = 1
                Loop

            End If
        End If
        'end show active segment

        tsize = CInt(ClientSize.Width * 0.035)
        ' A font size of 0 would fail when the Font is created, so very small controls fall back
        ' to 1.
        If tsize = 0 Then tsize = 1
        scaleFont = New Font(fDigitFontName, tsize, Font.Style)
        txtformat = New StringFormat(StringFormatFlags.NoClip)
        fontbrush = New SolidBrush(m_ScaleColor)

        txtformat.Alignment = StringAlignment.Center

        ' Labels go at every third segment, 030 to 360. The -90 offset puts 0 degrees at the top
        ' because screen y grows downward; for example, ic = 9 gives angle 0, which places 090 at
        ' the right.
        For ic = 1 To 36
            'show text for every third segment
            If ic Mod 3 = 0 Then
                angle = CSng(DegreeToRadians((ic * 10) - 90))
                rad = CSng(DegreeToRadians(ic * 10))
                Dim lblformatlbl As New StringFormat
                Dim lbltext As String = Format(ic * 10, "000")
                Dim lblSize As New SizeF
                lblSize = g.MeasureString(lbltext, scaleFont)
                ' Small nudges scaled by the sine and cosine of the heading push each label
                ' outward so its text does not overlap the ring.
                Dim labelWidth As Integer = CInt(lblSize.Width * Math.Sin(rad) * 0.09)
                Dim labelHeight As Integer = CInt(lblSize.Height * Math.Cos(rad) * 0.1)
                ' Labels sit at 90% of the half width, and the tick squares below sit at 81%.
                lmt = ((ClientSize.Width \ 2) * 0.9)
                txt_x = CInt(basex + lmt * Math.Cos(angle)) + labelWidth + lblSize.Width * 0.1
                txt_y = CInt(basey + lmt * Math.Sin(angle)) - labelHeight - lblSize.Height * 0.4
                g.DrawString(lbltext, scaleFont, fontbrush, New PointF(txt_x, txt_y), txtformat)
                lmt = ((ClientSize.Width \ 2) * 0.81)
                txt_x = CInt(basex + lmt * Math.Cos(angle))
                txt_y = CInt(basey + lmt * Math.Sin(angle))
                g.FillRectangle(New SolidBrush(m_ScaleColor), CSng(txt_x), CSng(txt_y), CInt(ClientSize.Width * 0.01), CInt(ClientSize.Width * 0.01))
            End If
        Next

        ' Later drawing must reach the centre, so the clip set above is removed here.
        g.ResetClip()

        'outer background

        val1 = 10

        ' The dial diameter is 78% of the width inside the border; for a width of 200 that is 140,
        ' so r starts at 30,30. Both offsets use pos_z, which keeps the dial centred on a square
        ' control.
        pos_z = ClientSize.Width * (1 - m_BorderPercent) * 0.78 'landscape
        pos_t = ClientSize.Height * (1 - m_BorderPercent) * 0.777 'landscape

        r = New RectangleF((ClientSize.Width - pos_z) \ 2, (ClientSize.Height - pos_z) \ 2, pos_z, pos_t)

        g.DrawEllipse(New Pen(GetLighterColor(m_InactiveColor, 10), 3.0F), r)

        val2 = CInt(val1 / 3)

        pth = New Drawing2D.GraphicsPath
        pth.AddEllipse(r)

        ' The gradient runs from a lighter centre colour out to the unlit colour at the edge.
        ' CenterPoint uses size-based values, so for r = 30,30,140,140 it falls at 133,133, toward
        ' the lower right.
        lgBrush = New Drawing2D.PathGradientBrush(pth)

        lgBrush.CenterPoint = New PointF(CSng(r.Width * 0.95), CSng(r.Height * 0.95))
        lgBrush.CenterColor = GetLighterColor(m_InactiveColor, 40)
        lgBrush.SurroundColors = New Color() {m_InactiveColor}
        g.FillPath(lgBrush, pth)
        ' Grows the rectangle by 8.7% of pos_z on each side, so a 140 dial gets an outer ring
        ' about 164 across.
        r.Inflate(pos_z * 0.087, pos_z * 0.087)
        g.DrawEllipse(New Pen(GetLighterColor(m_InactiveColor, 10), 3.0F), r)


        'end background

        'show arrow

        basex = (ClientSize.Width \ 2)
        ' The centre is recomputed with integer division; every position from here on is measured
        ' from it.
        basey = (ClientSize.Height \ 2)
        val1 = CInt(Width * m_BorderPercent)
        lmt = Width \ 2 - val1
        val2 = CInt(lmt * m_SegmentsPercent)
        ' pos_x is the arrow and runway radius; for a width of 200, val1 = 20, lmt = 80, val2 = 4
        ' and pos_x = 72.
        pos_x = lmt - (val2 * 2)

        sSize = New SizeF

        If Runway >= 0 And Runway <= 36 And Active Then
            'draw RWY
            lmt = CSng(pos_x * 0.8)
            angle = CSng(DegreeToRadians(Runway * 10 - 90))
            ' crdirN and crdirE hold the x and y of the bar end at 80% radius along the runway
            ' heading, and crdirS and crdirW hold the x and y of the opposite end.
            crdirN = CInt(lmt * Math.Cos(angle) + basex)
            crdirE = CInt(lmt * Math.Sin(angle) + basey)

            angle = CSng(DegreeToRadians(Runway * 10 + 180 - 90))
            crdirS = CInt(lmt * Math.Cos(angle) + basex)
            crdirW = CInt(lmt * Math.Sin(angle) + basey)

            ' The bar is 30% of the radius wide and is drawn before the arrow so the arrow stays
            ' visible on top of it.
            rwyarr = New Pen(GetLighterColor(m_BackGroundColor, 20), CSng(pos_x * 0.3))
            g.DrawLine(rwyarr, crdirS, crdirW, crdirN, crdirE)

            lmt = CSng(pos_x * 0.66)
            ' Tag holds the runway label text, so it must be set and non-empty whenever a runway
            ' is drawn. The anchor is turned 8 degrees plus one per character of the label so the
            ' text sits beside the bar rather than on it.
            angle = CSng(DegreeToRadians(Runway * 10 + 8 + Tag.ToString.Length - 90))
            crdirN = CInt(lmt * Math.Cos(angle) + basex)
            crdirE = CInt(lmt * Math.Sin(angle) + basey)

            angle = CSng(DegreeToRadians(Runway * 10 + 180 + 8 + Tag.ToString.Length - 90))
            crdirS = CInt(lmt * Math.Cos(angle) + basex)
            crdirW = CInt(lmt * Math.Sin(angle) + basey)
            tsize = CInt(ClientSize.Width * 0.045)

            If tsize = 0 Then tsize = 1

            rwytxtpath = New Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)
            rwytxtpath.AddString(Tag, New FontFamily(fLabelFontName), FontStyle.Bold, tsize, New Point(crdirS, crdirW), StringFormat.GenericDefault)
            rwytxtmatrix = New Drawing2D.Matrix()
            rwyheading = Runway * 10

            ' Rotating by the runway heading around the text anchor makes the label run along the
            ' bar.
            rwytxtmatrix.RotateAt(rwyheading, New PointF(crdirS, crdirW))
            rwytxtpath.Transform(rwytxtmatrix)

            g.FillPath(New SolidBrush(m_ActiveColor), rwytxtpath)
            rwytxtmatrix = Nothing
            rwytxtpath = Nothing

            ' Gives the reciprocal runway number: 09 gives 27, 27 gives 45, which is more than 36
            ' and so becomes 09, and 18 gives 36.
            vrdtmp = Runway + 18
            If vrdtmp > 36 Then
                vrdtmp = Runway - 18
            End If
            ' Parallel suffixes swap at the other end: "09L" gives "27R", "R" gives "L", and "C"
            ' stays "C".
            If Tag.ToString.Substring(Tag.ToString.Length - 1, 1) = "L" Then
                mtx = Format(vrdtmp, "00") & "R"
            ElseIf Tag.ToString.Substring(Tag.ToString.Length - 1, 1) = "R" Then
                mtx = Format(vrdtmp, "00") & "L"
            ElseIf Tag.ToString.Substring(Tag.ToString.Length - 1, 1) = "C" Then
                mtx = Format(vrdtmp, "00") & "C"
            Else
                mtx = Format(vrdtmp, "00")
            End If

            rwytxtpath = New Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)
            ' Style 1 is FontStyle.Bold. This label is rotated a further 180 degrees, so it reads
            ' from the opposite end of the bar.
            rwytxtpath.AddString(mtx, New FontFamily(fLabelFontName), 1, tsize, New Point(crdirN, crdirE), StringFormat.GenericDefault)

            rwytxtangle = (Runway * 10 + 180)
            rwytxtmatrix = New Drawing2D.Matrix()
            rwytxtmatrix.RotateAt(rwytxtangle, New PointF(crdirN, crdirE))
            rwytxtpath.Transform(rwytxtmatrix)
            g.FillPath(New SolidBrush(m_ScaleColor), rwytxtpath)
            rwytxtmatrix = Nothing
            rwytxtpath = Nothing

        End If

        'show arrow if active, speed <> 0 and direction known
        If Active And f <> -1 And Val(Speed) <> 0 Then

            ' The arrow uses the full direction in degrees, not the ten-degree segment, so 275
            ' points between two segments.
            angle = CSng(DegreeToRadians(Val(Direction) - 90))
            'show arrow
            ' Head and cross wind need a runway; without one both stay 0 and their boxes hidden.
            If Runway >= 0 And Runway <= 36 Then
                ' With no runway in 0 to 36, both components stay 0, and the HT/CW boxes below are
                ' skipped.
                nHeadTailWind = GetHeadTailWind(Speed, Direction, Runway * 10)
                nCrossWind = GetCrossWind(Speed, Direction, Runway * 10)
            End If
            lmt = pos_x
            ' The head size is 4% of the radius per 10 units of speed, clamped between 4% and 8%.
            ' With a radius of 72: speed 15 gives 4, and speed 30 gives 9, which is cut back to 6.
            arrLen = CInt(lmt * 0.04 * (Speed / 10))
            If arrLen > lmt * 0.08 Then
                arrLen = CInt(lmt * 0.08)
            ElseIf arrLen < lmt * 0.04 Then
                arrLen = CInt(lmt * 0.04)
            End If

            crdirN = CInt(lmt * Math.Cos(angle) + basex)
            crdirE = CInt(lmt * Math.Sin(angle) + basey)
            rwyarr = New Pen(GustColor, 5)

            ' The gust arrow is longer, with a wider head, and is drawn first, so the wind arrow
            ' drawn afterward covers it and only its edges show.
            If Not Gust = "" Then
                rwyarr = New Pen(GustColor, 5)

                crdirS = CInt((lmt - (arrLen * 6.3)) * Math.Cos(angle) + basex)
                crdirW = CInt((lmt - (arrLen * 6.3)) * Math.Sin(angle) + basey)
                rwyarr.CustomStartCap = New Drawing2D.AdjustableArrowCap(arrLen + 2, arrLen, True)
                g.DrawLine(rwyarr, crdirS, crdirW, crdirN, crdirE)

            End If

            rwyarr = New Pen(m_ArrowColor, 5)

            crdirS = CInt((lmt - (arrLen * 5.5)) * Math.Cos(angle) + basex)
            crdirW = CInt((lmt - (arrLen * 5.5)) * Math.Sin(angle) + basey)
            rwyarr.CustomStartCap = New Drawing2D.AdjustableArrowCap(arrLen, arrLen, True)
            ' The line runs from the inner point to the ring, and the cap sits at that inner
            ' start, so the arrowhead points toward the centre, away from the side the wind comes
            ' from.
            g.DrawLine(rwyarr, crdirS, crdirW, crdirN, crdirE)
        End If
        'end show arrow

        'show text
        txtformat = New StringFormat(StringFormatFlags.NoClip)

        ' f is 36 for directions 000 to 009 and 360 to 369. In that case a calm wind shows "Wind"
        ' and any other speed shows Direction unformatted, so "5" appears as "5". Every other
        ' known direction is padded to three digits.
        If Active Then
            Select Case f
                Case 36
                    If Val(Speed) = 0 Then
                        strtxt = "Wind"
                    Else
                        strtxt = Direction
                    End If

                Case -1
                    strtxt = "VRB"
                Case Else
                    strtxt = Format(Val(Direction), "000")
            End Select
        Else
            If DisplayError Then
                strtxt = "Err"
            Else
                strtxt = "..."
            End If

        End If

        ' The main readout font is 10% of the width, with a floor of 2.
        tsize = CInt(ClientSize.Width * 0.1)

        If tsize = 0 Then tsize = 2

        lblfont = New Font(fDigitFontName, tsize, FontStyle.Regular)
        sSize = New SizeF

        sSize = g.MeasureString(strtxt, lblfont)
        ' Centres the box on the control and lifts it by one text height, or by 1.5 when a gust
        ' line will be added, so that the stacked boxes stay around the middle.
        basex = basex - sSize.Width \ 2
        If Not Gust = "" Then
            basey = basey - sSize.Height * 1.5
        Else
            basey = basey - sSize.Height
        End If

        lineColor = m_ActiveColor
        If DisplayError Then lineColor = Color.Red

        pos_x = sSize.Width * 1.15
        pos_h = sSize.Height * 0.9
        ' pen_width is used as the corner radius of the boxes, not as a line width.
        pen_width = CInt(Math.Min(CSng(ClientSize.Width * 0.02), CSng(ClientSize.Height * 0.02)))

        Dim brush1 As Brush
        Dim brush2 As Brush

        ' brush2 fills the whole box, and brush1 overlays a lighter band on its top 40%. The box
        ' is 15% wider and 10% shorter than the measured text.
        brush1 = New Drawing2D.LinearGradientBrush(New Rectangle(basex, basey, pos_x, CInt(pos_h * 0.4 + 2)), GetLighterColor(m_InactiveColor, 30), GetLighterColor(m_InactiveColor, -10), Drawing2D.LinearGradientMode.Vertical)
        brush2 = New Drawing2D.LinearGradientBrush(New Rectangle(basex, basey, pos_x, pos_h), GetLighterColor(m_InactiveColor, 5), m_InactiveColor, Drawing2D.LinearGradientMode.Vertical)
        g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
        FillRoundedRectangle(g, New Rectangle(basex, basey, pos_x, pos_h), brush2, pen_width)
        FillRoundedRectangle(g, New Rectangle(basex + 2, basey + 2, pos_x - 4, CInt(pos_h * 0.4)), brush1, pen_width)

        ' A faint string of "8"s, the same length as the text, is drawn first so the unlit digit
        ' shapes show behind the real text.
        g.DrawString(StrDup(strtxt.Length, "8"), lblfont, New SolidBrush(GetLighterColor(m_InactiveColor, 5)), New PointF(basex, basey), txtformat)
        g.DrawString(strtxt, lblfont, New SolidBrush(lineColor), New PointF(basex, basey), txtformat)
        ' The degree sign is drawn at half the digit size, at least 1, just past 92% of the text
        ' width.
        g.DrawString("°", New Font("Arial", CSng(IIf(tsize \ 2 = 0, 1, tsize \ 2)), FontStyle.Regular), New SolidBrush(m_ScaleColor), New PointF(CSng(basex + sSize.Width * 0.92), basey), txtformat)
        'Second line
        basey = basey + sSize.Height - sSize.Height * 0.05
        If Active Then
            If Val(Speed) <> 0 Then
                ' Pads to three characters on the left so the speed right-aligns: 7 becomes "  7",
                ' and 1234 keeps only "234".
                strtxt = Space(3) & Format(Val(Speed), "0")
                strtxt = strtxt.Substring(strtxt.Length - 3, 3)
            Else
                strtxt = "Calm"
            End If
        Else
            If DisplayError Then
                strtxt = "Dcd"
            Else
                strtxt = "..."
            End If
        End If


        sSize = g.MeasureString(strtxt, lblfont)


        pos_x = sSize.Width * 1.15
        pos_h = sSize.Height * 0.9


        brush1 = New Drawing2D.LinearGradientBrush(New Rectangle(basex, basey, pos_x, CInt(pos_h * 0.4 + 2)), GetLighterColor(m_InactiveColor, 30), GetLighterColor(m_InactiveColor, -10), Drawing2D.LinearGradientMode.Vertical)
        brush2 = New Drawing2D.LinearGradientBrush(New Rectangle(basex, basey, pos_x, pos_h), GetLighterColor(m_InactiveColor, 5), m_InactiveColor, Drawing2D.LinearGradientMode.Vertical)
        g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
        FillRoundedRectangle(g, New Rectangle(basex, basey, pos_x, pos_h), brush2, pen_width)
        FillRoundedRectangle(g, New Rectangle(basex + 2, basey + 2, pos_x - 4, CInt(pos_h * 0.4)), brush1, pen_width)

        g.DrawString(StrDup(strtxt.Length, "8"), lblfont, New SolidBrush(GetLighterColor(m_InactiveColor, 5)), New PointF(basex, basey), txtformat)
        g.DrawString(strtxt, lblfont, New SolidBrush(lineColor), New PointF(basex, basey), txtformat)

        msize = tsize \ 4
        If Len(SpeedMeasure) > 2 Then msize = tsize \ 4
        ' Keeps the unit font size at 1 or more, because tsize \ 4 is 0 whenever tsize is below 4.
        msize = CInt(IIf(msize = 0, 1, msize))
        g.DrawString(SpeedMeasure, New Font(fLabelFontName, msize, FontStyle.Regular), New SolidBrush(m_ScaleColor), New PointF(CSng(basex + sSize.Width * 0.92), basey + sSize.Height \ 2), txtformat)


        ' The gust box appears only while active, without an error, and with a non-zero gust. It
        ' reuses the speed box's x position and the same three-character padding.
        If Not Gust = "" And Active And Val(Gust) <> 0 And Not DisplayError Then
            strtxt = Space(3) & Format(Val(Gust), "0")
            strtxt = strtxt.Substring(strtxt.Length - 3, 3)
            sSize = g.MeasureString(strtxt, lblfont)
            basey = basey + sSize.Height - sSize.Height * 0.05

            pos_x = sSize.Width * 1.15
            pos_h = sSize.Height * 0.9
            brush1 = New Drawing2D.LinearGradientBrush(New Rectangle(basex, basey, pos_x, CInt(pos_h * 0.4 + 2)), GetLighterColor(m_InactiveColor, 30), GetLighterColor(m_InactiveColor, -10), Drawing2D.LinearGradientMode.Vertical)
            brush2 = New Drawing2D.LinearGradientBrush(New Rectangle(basex, basey, pos_x, pos_h), GetLighterColor(m_InactiveColor, 5), m_InactiveColor, Drawing2D.LinearGradientMode.Vertical)
            g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
            FillRoundedRectangle(g, New Rectangle(basex, basey, pos_x, pos_h), brush2, pen_width)
            FillRoundedRectangle(g, New Rectangle(basex + 2, basey + 2, pos_x - 4, CInt(pos_h * 0.4)), brush1, pen_width)

            g.DrawString(StrDup(strtxt.Length, "8"), lblfont, New SolidBrush(GetLighterColor(m_InactiveColor, 5)), New PointF(basex, basey), txtformat)
            g.DrawString(strtxt, lblfont, New SolidBrush(m_GustColor), New PointF(basex, basey), txtformat)
            g.DrawString(SpeedMeasure, New Font("Arial", msize, FontStyle.Regular), New SolidBrush(m_ScaleColor), New PointF(CSng(basex + sSize.Width * 0.92), basey + sSize.Height \ 2), txtformat)
        End If

        'HT/CW
        If Active Then
            ' The corner boxes use a smaller font, 6% of the width.
            tsize = CInt(ClientSize.Width * 0.06)
            If tsize = 0 Then tsize = 1
            lblfont = New Font(fDigitFontName, tsize, FontStyle.Regular)
            'Head/Tail Wind
            If nHeadTailWind <> 0 Or nCrossWind <> 0 Then
                If nHeadTailWind = 0 Then
                    strtxt = "..."
                Else
                    If nHeadTailWind > 0 Then
                        strtxt = "H " & Format(Math.Abs(nHeadTailWind), "00")
                    Else
                        strtxt = "T " & Format(Math.Abs(nHeadTailWind), "00")
                    End If
                End If
                sSize = New SizeF
                sSize = g.MeasureString(strtxt, lblfont)

                ' The head/tail wind box sits at the bottom left, and the cross wind box at the
                ' bottom right.
                basex = CSng(ClientSize.Width * 0.001)
                basey = CSng(ClientSize.Height - sSize.Height * 1.1)
                pos_x = sSize.Width
                pos_h = sSize.Height

                brush1 = New Drawing2D.LinearGradientBrush(New Rectangle(basex, basey, pos_x, CInt(pos_h * 0.4 + 2)), GetLighterColor(m_InactiveColor, 30), GetLighterColor(m_InactiveColor, -10), Drawing2D.LinearGradientMode.Vertical)
                brush2 = New Drawing2D.LinearGradientBrush(New Rectangle(basex, basey, pos_x, pos_h), GetLighterColor(m_InactiveColor, 5), m_InactiveColor, Drawing2D.LinearGradientMode.Vertical)
                g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
                FillRoundedRectangle(g, New Rectangle(basex, basey, pos_x, pos_h), brush2, pen_width)
                FillRoundedRectangle(g, New Rectangle(basex + 2, basey + 2, pos_x - 4, CInt(pos_h * 0.4)), brush1, pen_width)

                g.DrawString(StrDup(strtxt.Length, "8"), lblfont, New SolidBrush(GetLighterColor(m_InactiveColor, 5)), New PointF(basex, basey), txtformat)
                g.DrawString(strtxt, lblfont, New SolidBrush(m_ActiveColor), New PointF(basex, basey), txtformat)

                'Cross Wind
                If nCrossWind = 0 Then
                    strtxt = "..."
                Else
                    strtxt = "C " & Format(Math.Abs(nCrossWind), "00")
                End If

                sSize = New SizeF
                sSize = g.MeasureString(strtxt, lblfont)

                basex = CSng(ClientSize.Width - sSize.Width * 1.1)
                basey = CSng(ClientSize.Height - sSize.Height * 1.1)
                pos_x = sSize.Width
                pos_h = sSize.Height

                brush1 = New Drawing2D.LinearGradientBrush(New Rectangle(basex, basey, pos_x, CInt(pos_h * 0.4 + 2)), GetLighterColor(m_InactiveColor, 30), GetLighterColor(m_InactiveColor, -10), Drawing2D.LinearGradientMode.Vertical)
                brush2 = New Drawing2D.LinearGradientBrush(New Rectangle(basex, basey, pos_x, pos_h), GetLighterColor(m_InactiveColor, 5), m_InactiveColor, Drawing2D.LinearGradientMode.Vertical)
                g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
                FillRoundedRectangle(g, New Rectangle(basex, basey, pos_x, pos_h), brush2, pen_width)
                FillRoundedRectangle(g, New Rectangle(basex + 2, basey + 2, pos_x - 4, CInt(pos_h * 0.4)), brush1, pen_width)

                g.DrawString(StrDup(strtxt.Length, "8"), lblfont, New SolidBrush(GetLighterColor(m_InactiveColor, 5)), New PointF(basex, basey), txtformat)
                g.DrawString(strtxt, lblfont, New SolidBrush(m_ActiveColor), New PointF(basex, basey), txtformat)
            End If
            'Variable/Broken Wind
            If VRBDirectionFrom <> "" And VRBDirectionTo <> "" Then
                If VRBDirectionFrom <> "" Then
                    strtxt = Format(Val(VRBDirectionFrom), "000")
                Else
                    strtxt = Space(3)
                End If
                sSize = New SizeF
                sSize = g.MeasureString(strtxt, lblfont)

                basex = CSng(ClientSize.Width * 0.001)
                basey = CSng(ClientSize.Width * 0.001)
                pos_x = sSize.Width
                pos_h = sSize.Height

                brush1 = New Drawing2D.LinearGradientBrush(New Rectangle(basex, basey, pos_x, CInt(pos_h * 0.4 + 2)), GetLighterColor(m_InactiveColor, 30), GetLighterColor(m_InactiveColor, -10), Drawing2D.LinearGradientMode.Vertical)
                brush2 = New Drawing2D.LinearGradientBrush(New Rectangle(basex, basey, pos_x, pos_h), GetLighterColor(m_InactiveColor, 5), m_InactiveColor, Drawing2D.LinearGradientMode.Vertical)
                g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
                FillRoundedRectangle(g, New Rectangle(basex, basey, pos_x, pos_h), brush2, pen_width)
                FillRoundedRectangle(g, New Rectangle(basex + 2, basey + 2, pos_x - 4, CInt(pos_h * 0.4)), brush1, pen_width)

                g.DrawString(StrDup(strtxt.Length, "8"), lblfont, New SolidBrush(GetLighterColor(m_InactiveColor, 5)), New PointF(basex, basey), txtformat)
                g.DrawString(strtxt, lblfont, New SolidBrush(m_ActiveColor), New PointF(basex, basey), txtformat)

                If VRBDirectionTo <> "" Then
                    strtxt = Format(Val(VRBDirectionTo), "000")
                Else
                    strtxt = Space(3)
                End If

                sSize = New SizeF
                sSize = g.MeasureString(strtxt, lblfont)

                basex = CSng(ClientSize.Width - sSize.Width * 1.1)
                basey = CSng(ClientSize.Width * 0.001)
                pos_x = sSize.Width
                pos_h = sSize.Height

                brush1 = New Drawing2D.LinearGradientBrush(New Rectangle(basex, basey, pos_x, CInt(pos_h * 0.4 + 2)), GetLighterColor(m_InactiveColor, 30), GetLighterColor(m_InactiveColor, -10), Drawing2D.LinearGradientMode.Vertical)
                brush2 = New Drawing2D.LinearGradientBrush(New Rectangle(basex, basey, pos_x, pos_h), GetLighterColor(m_InactiveColor, 5), m_InactiveColor, Drawing2D.LinearGradientMode.Vertical)
                g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
                FillRoundedRectangle(g, New Rectangle(basex, basey, pos_x, pos_h), brush2, pen_width)
                FillRoundedRectangle(g, New Rectangle(basex + 2, basey + 2, pos_x - 4, CInt(pos_h * 0.4)), brush1, pen_width)

                g.DrawString(StrDup(strtxt.Length, "8"), lblfont, New SolidBrush(GetLighterColor(m_InactiveColor, 5)), New PointF(basex, basey), txtformat)
                g.DrawString(strtxt, lblfont, New SolidBrush(m_ActiveColor), New PointF(basex, basey), txtformat)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds 36 pie paths on a square inset by the border, plus the inner circle region that
    ''' DrawDisplay clips out. For a width of 200: border 20, ring square 20,20,160,160, thickness
    ''' 8, inner circle 28,28,144,144.
    ''' </summary>
    Private Sub CalculateSegments()

        Dim borderSize As Integer = CInt(Width * m_BorderPercent)

        'calculate segments
        Dim segmentRectangle As New Rectangle(0, 0, ClientRectangle.Width, ClientRectangle.Width)
        Dim innerBackgroundRectangle As New Rectangle
        segmentRectangle.Inflate(-borderSize, -borderSize)
        innerBackgroundRectangle.Size = segmentRectangle.Size
        innerBackgroundRectangle.Location = segmentRectangle.Location
        Dim segmentThickness As Integer = CInt(segmentRectangle.Width * m_SegmentsPercent)
        innerBackgroundRectangle.Inflate(-segmentThickness, -segmentThickness)
        ' With a zero-size ring, both the earlier paths and the region are left as they were.
        If segmentRectangle.Width = 0 Or segmentRectangle.Height = 0 Then Exit Sub
        ' Slots run from 0 to 36, but slot 0 is never filled, so a segment number maps straight to
        ' its tens of degrees.
        segmentPaths = New Drawing2D.GraphicsPath(36) {}
        For index As Integer = 0 To 35
            segmentPaths(index + 1) = New Drawing2D.GraphicsPath()

            ' GDI angles run clockwise from the x-axis. Index 0 covers -84 to -76, which is 6 to
            ' 14 degrees on the compass, centred on 10. Each 8-degree pie leaves a 2-degree gap
            ' before the next one.
            segmentPaths(index + 1).AddPie(segmentRectangle, (index * 10) - 84, 8)
        Next

        ' From here on, any error while building the region is ignored, and innerBackgroundRegion
        ' keeps its previous value.
        On Error Resume Next

        Dim innerBackgroundPath As New Drawing2D.GraphicsPath()
        innerBackgroundPath.AddPie(innerBackgroundRectangle, 0, 360)
        innerBackgroundRegion = New Region(innerBackgroundPath)

    End Sub
    Private segmentPaths(36) As Drawing2D.GraphicsPath
    Private innerBackgroundRegion As Region
    Private Shared Function RadiansToDegree(ByVal radian As Double) As Double
        Return 180 / Math.PI * radian
    End Function
    Private Shared Function DegreeToRadians(ByVal degree As Double) As Double
        Return Math.PI / 180 * degree
    End Function

    ''' <summary>
    ''' Folds the angle between the runway and the wind into 0 to 180, then returns the speed times
    ''' its cosine. A positive result is a headwind and a negative one a tailwind: runway 360 with
    ''' wind 330 at 20 gives 17. The angle is divided by 57.2958 before Math.Cos, which takes
    ''' radians.
    ''' </summary>
    Private Function GetHeadTailWind(ByVal windspeed As Integer, ByVal winddir As Integer, ByVal runway As Integer)
        Dim alpha As Single = Math.Abs(runway - winddir)
        If alpha > 180 Then alpha = 360 - alpha
        alpha = alpha / 57.2958
        Return (Math.Round(Math.Cos(alpha) * windspeed))
    End Function
    ''' <summary>
    ''' Uses the same folded angle with a sine, which is never negative for 0 to 180, so the result
    ''' gives the size of the cross wind but not its side. Runway 360 with wind 330 at 20 gives 10.
    ''' </summary>
    Private Function GetCrossWind(ByVal windspeed As Integer, ByVal winddir As Integer, ByVal runway As Integer)
        Dim alpha As Single = Math.Abs(runway - winddir)
        If alpha > 180 Then alpha = 360 - alpha
        alpha = alpha / 57.2958
        Return (Math.Round(Math.Sin(alpha) * windspeed))
    End Function

    ''' <summary>
    ''' Saves and restores the caller's smoothing mode around the fill and disposes the path
    ''' afterward. If RoundedRectangle returns Nothing, nothing is drawn.
    ''' </summary>
    Public Shared Sub FillRoundedRectangle(ByVal graphics As Graphics, ByVal rectangle As Rectangle, ByVal brush As Brush, ByVal radius As Integer)
        If graphics Is Nothing Then
            Throw New ArgumentNullException("graphics")
        End If
        Dim sm As Drawing2D.SmoothingMode = graphics.SmoothingMode
        graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim r As Drawing2D.GraphicsPath = RoundedRectangle(rectangle, radius)
        Try
            If r IsNot Nothing Then
                graphics.FillPath(brush, r)
            End If
        Finally
            If r IsNot Nothing Then
                r.Dispose()
            End If
        End Try
        graphics.SmoothingMode = sm
    End Sub
    ''' <summary>
    ''' Each corner arc is drawn in a square of side 2 × radius, and the figure is closed after the
    ''' last arc. If any of the Add calls throws, the function returns Nothing instead of a partial
    ''' path.
    ''' </summary>
    Public Shared Function RoundedRectangle(ByVal r As Rectangle, ByVal radius As Integer) As Drawing2D.GraphicsPath
        Dim dia As Integer = radius * 2
        Dim gp As New Drawing2D.GraphicsPath()
        Try
            gp.AddLine(r.Left + dia, r.Top, r.Right - dia, r.Top)
            gp.AddArc(Rectangle.FromLTRB(r.Right - dia, r.Top, r.Right, r.Top + dia), -90, 90)
            gp.AddLine(r.Right, r.Top + dia, r.Right, r.Bottom - dia)
            gp.AddArc(Rectangle.FromLTRB(r.Right - dia, r.Bottom - dia, r.Right, r.Bottom), 0, 90)
            gp.AddLine(r.Right - dia, r.Bottom, r.Left + dia, r.Bottom)
            gp.AddArc(Rectangle.FromLTRB(r.Left, r.Bottom - dia, r.Left + dia, r.Bottom), 90, 90)
            gp.AddLine(r.Left, r.Bottom - dia, r.Left, r.Top + dia)
            gp.AddArc(Rectangle.FromLTRB(r.Left, r.Top, r.Left + dia, r.Top + dia), 180, 90)
            gp.CloseFigure()
            Return gp
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

End Class
