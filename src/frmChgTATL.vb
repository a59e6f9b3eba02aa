' Edits the TA/TL rule that applies to the current airport and writes the whole rule table to
' TAB_TATL.TXT. On load the form finds the longest prefix of Apt.ICAO that has an entry in
' aryTATL, fills the text boxes and the rule combo from that entry, and only then becomes visible.
' OK and Delete change aryTATL, then call SaveTATL, which writes the file and sets aryTATL to
' Nothing, and then call LoadTATL. Each paint draws a rounded outline and clips the form to it,
' and dragging the form or its caption label moves the window.
#Region " Imports "

Imports System.IO

#End Region

Public Class frmChgTATL

#Region " Class level declarations "

    ''' <summary>
    ''' Offset of the cursor from the form's top-left corner, captured on mouse down and kept
    ''' constant while dragging.
    ''' </summary>
    Dim mousex As Integer  ' Class MousePress variables
    Dim mousey As Integer

#End Region

#Region " Form level declarations "

    ''' <summary>
    ''' Reused on every mouse move to hold the new form location.
    ''' </summary>
    Dim Point As New Point

#End Region

#Region " Form functions and procedures "

    ''' <summary>
    ''' Keeps the captured offset so the form moves with the cursor. For example, with an offset of
    ''' (50,20) and the cursor at screen point (600,400), the form moves to (550,380).
    ''' </summary>
    Private Sub Sub_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Left Then

            Point = Control.MousePosition
            Point.X -= mousex
            Point.Y -= mousey
            Me.Location = Point

        End If

    End Sub

    ''' <summary>
    ''' Must run before any drag move, because Sub_MouseMove reads these offsets. For example, the
    ''' cursor at (500,300) with the form at (450,280) gives (50,20).
    ''' </summary>
    Private Sub Sub_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        mousex = Control.MousePosition.X - Me.Location.X
        mousey = Control.MousePosition.Y - Me.Location.Y

    End Sub

    ''' <summary>
    ''' Builds a closed path with 4-pixel corner arcs, draws it as a 2-pixel black border, then sets
    ''' it as the form's Region so that pixels outside the rounded corners are cut away.
    ''' </summary>
    Private Sub thisForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim curveSize As Integer
        Dim objPath As New Drawing2D.GraphicsPath()

        curveSize = 4
        objPath.StartFigure()
        objPath.AddArc(New Rectangle(0, 0, curveSize, curveSize), 180, 90)
        objPath.AddLine(curveSize, 0, Me.Width - curveSize, 0)
        objPath.AddArc(New Rectangle(Me.Width - curveSize, 0, curveSize, curveSize), -90, 90)
        objPath.AddLine(Me.Width, curveSize, Me.Width, Me.Height - curveSize)
        objPath.AddArc(New Rectangle(Me.Width - curveSize - 1, Me.Height - curveSize - 1, curveSize, curveSize), 0, 90)
        objPath.AddLine(Me.Width - curveSize, Me.Height, curveSize, Me.Height)
        objPath.AddArc(New Rectangle(0, Me.Height - curveSize, curveSize, curveSize), 90, 90)
        objPath.CloseFigure()

        Dim edgePen As New Pen(Color.Black, 2)
        e.Graphics.DrawPath(edgePen, objPath)
        edgePen.Dispose()
        ' The region it replaces is released.
        Dim oldRegion As Region = Me.Region
        ' The new Region is built from the same path that was just drawn, so the visible outline
        ' and the clipping match.
        Me.Region = New Region(objPath)
        If oldRegion IsNot Nothing Then oldRegion.Dispose()
        objPath.Dispose()

    End Sub

#End Region

#Region " Form Events "

    ''' <summary>
    ''' The form stays hidden while it is filled, and becomes visible only in the branch where
    ''' aryTATL exists.
    ''' </summary>
    Private Sub frmChgTATL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Visible = False
        lblAdvise.Text = "Enter new TA/TL Rules"
        lblCaption.Text = "TA/TL rules definition"
        AddHandler Me.MouseMove, AddressOf Sub_MouseMove
        AddHandler Me.MouseDown, AddressOf Sub_MouseDown
        AddHandler lblCaption.MouseMove, AddressOf Sub_MouseMove
        AddHandler lblCaption.MouseDown, AddressOf Sub_MouseDown
        Me.BringToFront()
        ' Sizes the form to end 20 pixels past the right edge of the OK button.
        Me.Width = btnOK.Width + btnOK.Left + 20

        'ComboBox Source Item creation
        Dim arr As New ArrayList
        ' Each item pairs a display text with the code stored as CalculationCode. "-1" marks the
        ' fixed TA/TL rule.
        With arr
            .Add(New cboItems("Fixed TA/TL", "-1"))
            .Add(New cboItems("Austria", "AT"))
            .Add(New cboItems("Belgium", "BE2"))
            .Add(New cboItems("Belgium (EBBR,EBAW)", "BE"))
            .Add(New cboItems("Brasil", "BR"))
            .Add(New cboItems("Belarus", "BY"))
            .Add(New cboItems("Czech Republic", "CZ"))
            .Add(New cboItems("Germany", "DE"))
            .Add(New cboItems("Ireland", "EI"))
            .Add(New cboItems("Denmark", "DK"))
            .Add(New cboItems("Spain", "ES"))
            .Add(New cboItems("France", "FR"))
            .Add(New cboItems("United Kingdom", "GB"))
            .Add(New cboItems("Greece", "GR"))
            .Add(New cboItems("Hungary", "HU"))
            .Add(New cboItems("India", "IN"))
            .Add(New cboItems("Italy", "IT"))
            .Add(New cboItems("Luxembourg", "EL"))
            .Add(New cboItems("Dominican Republic", "MD"))
            .Add(New cboItems("Morocco", "MO"))
            .Add(New cboItems("Netherlands", "NL"))
            .Add(New cboItems("Norway", "NO"))
            .Add(New cboItems("Portugal", "PT"))
            .Add(New cboItems("Romania", "RO"))
            .Add(New cboItems("South Africa", "SA"))
            .Add(New cboItems("Chile", "SC"))
            .Add(New cboItems("Sweden", "SE"))
            .Add(New cboItems("Slovakia", "SK"))
        End With

        Me.btnDelete.Visible = False
        ' Defaults to the fixed rule when no stored rule supplies a calculation code.
        Dim _Calc As String = "-1"
        Dim _ICAOFilter As String = Apt.ICAO

        If IsNothing(aryTATL) Then
            ' All filtered table has been deleted
        Else
            txtICAO.Text = Apt.ICAO
            btnDelete.Visible = False
            ' Tries successively shorter prefixes of the airport code, so the most specific rule
            ' wins. For "EDDF" it tries "EDDF", "EDD", "ED" and then "E", stopping at the first
            ' key found.
            For _Qty As Integer = _ICAOFilter.Length To 1 Step -1
                Dim _FilterChk As String = _ICAOFilter.Substring(0, _Qty)
                If aryTATL.ContainsKey(_FilterChk) Then
                    Dim _TmpTA As AirportTATL = aryTATL.Item(_FilterChk)
                    If _TmpTA.CalculationCode <> "" Then _Calc = _TmpTA.CalculationCode
                    txtICAO.Text = _FilterChk
                    ' A stored -1 means no fixed value, so the box is left as it is.
                    If _TmpTA.FixedTA <> -1 Then txtTA.Text = _TmpTA.FixedTA.ToString
                    If _TmpTA.FixedTL <> -1 Then txtTL.Text = _TmpTA.FixedTL.ToString
                    txtNotes.Text = _TmpTA.Note
                    lblAdvise.Text = "Edit existing rule "
                    btnDelete.Visible = True
                    Exit For
                End If
            Next

            With Me.cboCalc
                ' The data source is cleared first because Items cannot be cleared while the combo
                ' is bound.
                .DataSource = Nothing
                .Items.Clear()
                .DataSource = arr
                .DisplayMember = "Description"
                .ValueMember = "Value"
                .Refresh()
                If .SelectedValue Is Nothing Then
                    .SelectedValue = "-1"
                Else
                    .SelectedValue = _Calc
                End If
                ' Selecting by index makes the shown item match _Calc whatever the SelectedValue
                ' assignment did. For "DE" this picks index 7.
                For _n As Integer = 0 To cboCalc.Items.Count - 1
                    Dim _item As cboItems = DirectCast(cboCalc.Items(_n), cboItems)
                    If _item.Value = _Calc Then
                        .SelectedIndex = _n
                        Exit For
                    End If
                Next
            End With

            Me.Visible = True
            If txtTA.Enabled Then txtTA.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Setting DialogResult to None on any rejection or "No" answer keeps the dialog open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Debug.Print(cboCalc.SelectedValue.ToString)
        Dim _SetRule As cboItems = DirectCast(cboCalc.SelectedItem, cboItems)
        ' The fixed rule needs both values. For example, TA "5000" with an empty TL gives Val("")
        ' = 0, so the rule is rejected.
        If _SetRule.Value = "-1" And (Val(txtTA.Text) = 0 Or Val(txtTL.Text) = 0) Then
            lblAdvise.Text = "TA or TL empty - not valid for Fixed TA/TL rule "
            DialogResult = Windows.Forms.DialogResult.None
        Else
            Dim _Filter As String = txtICAO.Text.ToUpper.Trim
            If aryTATL.ContainsKey(_Filter) Then
                Dim msgtxt As String = "Replace previous Rule for " & _Filter & " - " & Apt.Name & " ?"
                ' When the filter differs from the airport code, the prompt names only the filter,
                ' because the rule may cover several airports.
                If _Filter <> Apt.ICAO Then msgtxt = "Replace previous Rule for " & _Filter & " filter ?"
                If MsgBox(msgtxt, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                    DialogResult = Windows.Forms.DialogResult.None
                    Exit Sub
                End If
            End If

            Dim _Struct As New AirportTATL
            With _Struct
                .ICAOFilter = txtICAO.Text.ToUpper.Trim
                ' A zero or non-numeric entry is stored as -1, the same "no value" marker that the
                ' load code skips.
                .FixedTA = IIf(Val(txtTA.Text) = 0, -1, Val(txtTA.Text))
                .FixedTL = IIf(Val(txtTL.Text) = 0, -1, Val(txtTL.Text))
                .CalculationCode = _SetRule.Value
                .Note = txtNotes.Text.Trim
            End With

            ' An existing key is removed first because Add on an existing key would fail.
            If aryTATL.ContainsKey(_Filter) Then aryTATL.Remove(_Filter)
            aryTATL.Add(_Filter, _Struct)
            ' SaveTATL sets aryTATL to Nothing, so LoadTATL has to follow before the table is used
            ' again.
            SaveTATL()
            LoadTATL()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The rule shown, keyed by the filter in the code box, is deleted.
        Dim _Filter As String = txtICAO.Text.ToUpper.Trim
        If aryTATL.ContainsKey(_Filter) Then
            If MsgBox("Delete existing rule for " & _Filter & " - " & Apt.Name, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If
            aryTATL.Remove(_Filter)
            SaveTATL()
            LoadTATL()
        End If
    End Sub

    ''' <summary>
    ''' Writes one pipe-separated line per rule (code filter, TA, TL, calculation code, note),
    ''' sorted by code.
    ''' </summary>
    Private Sub SaveTATL()
        ' An empty table gives an array of length zero, and the file is written empty.
        Dim _TextLine(aryTATL.Count - 1) As String
        Dim _RowCount As Integer = 0
        For Each x In aryTATL
            Dim _y As New AirportTATL
            _y = x.value
            ' The "~" sorts after letters and digits under the ordinal sort below, and is stripped
            ' from the code field before writing, so it only changes the order of the lines.
            _TextLine(_RowCount) = LeftS(_y.ICAOFilter & "~", 4) & "|" & _
                                    _y.FixedTA.ToString & "|" & _
                                    _y.FixedTL.ToString & "|" & _
                                    _y.CalculationCode & "|" & _
                                    _y.Note & "|"
            _RowCount += 1
        Next
        ' Under ordinal order '~' (0x7E) sorts after 'D' (0x44), so "EDDF|" sorts before "ED|",
        ' and more specific codes come first within a prefix.
        Array.Sort(_TextLine, StringComparer.Ordinal)
        Dim _Display As String = String.Join(Environment.NewLine, _TextLine)
        Dim _fn As String = sAppDataFolder & Path.DirectorySeparatorChar & "TAB_TATL.TXT"
        ' With Multiline, ^ matches at each line start, and the pattern removes the first '~' that
        ' comes before any '|' on that line.
        System.IO.File.WriteAllText(_fn, System.Text.RegularExpressions.Regex.Replace(_Display, "^([^|~]*)~", "$1", System.Text.RegularExpressions.RegexOptions.Multiline))
        Erase _TextLine
        ' The in-memory table is released here, so callers must reload it.
        aryTATL = Nothing
        _Display = Nothing
    End Sub

#End Region

End Class
