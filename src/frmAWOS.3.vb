' Sets up, lays out and tears down the weather display form, and loads its settings from the
' application's ini file. LoadSettings resolves the data source, reload interval, fonts and theme
' into shared fields. SetupAWOS rearranges the designer grid for the chosen ColumnsCount, adds the
' airport and runway buttons and two DigitalDisplay controls, and wires their events. It then
' clears bStartInProgress so that ResizeControls will run, and starts the airport. After that,
' myTimer fetches and applies the METAR, and Disposed saves the window position under the same key
' that SetupAWOS restores from.
Option Explicit On

Imports System.IO
Imports ENG.WMOCodes

Partial Public Class frmAWOS
    Inherits System.Windows.Forms.Form

    Private Sub frmAWOS_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The key is "AWOS" when ColumnsCount is 0, otherwise "AWOS.<n>", for example "AWOS.2". It
        ' matches the key built in SetupAWOS, so each layout keeps its own saved position.
        Dim sTarget As String = "AWOS" + IIf(Me.ColumnsCount = 0, "", "." & Me.ColumnsCount.ToString())
        SavePosition(Me, ApplicationConfigFilename, sTarget)
        ' The timer is stopped before its reference is dropped, so no further tick fetches a METAR
        ' for a disposed form.
        myTimer.Stop()
        myTimer = Nothing

        RemoveBackgroundWorker()
        ' The tray icon is hidden before it is disposed so it leaves the notification area at
        ' once.
        infoIcon.Visible = False
        infoIcon.Dispose()
        ' With arguments the whole application ends; without them the start form was already
        ' shown in FormClosed.
        If System.Environment.GetCommandLineArgs.Length > 1 Then Application.Exit()

    End Sub

    ''' <summary>
    ''' The only argument is the executable path, so no arguments were given and control goes back
    ''' to the start form. It is shown here, while this window is still open, because the
    ''' application ends once the last window is gone, before Disposed runs.
    ''' </summary>
    Private Sub frmAWOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If System.Environment.GetCommandLineArgs.Length = 1 Then
            'viene lanciato da start, condizioni normali
            Dim autoForm As New frmStart
            autoForm.Show()
        End If
    End Sub

    Private Sub frmAWOS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Layout is not recomputed from a minimized window's client area; the next restore raises
        ' Resize again.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ResizeControls()
    End Sub

    Private Sub frmAwos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F11 toggles between borderless maximized and normal, and Ctrl+F11 toggles only the
        ' border. Marking the key handled stops further processing of it.
        If e.KeyCode = Keys.F11 Then
            If e.Control Then
                NoBorderForm()
            Else
                FullScreen()
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub SetupAWOS()

        Me.DoubleBuffered = True
        Me.BackColor = c_Back

        Dim sTarget As String = "AWOS" + IIf(Me.ColumnsCount = 0, "", "." & Me.ColumnsCount.ToString())
        ' The position is restored before any layout work, so the row heights computed later by
        ' ResizeControls use the restored client size.
        RestorePosition(Me, ApplicationConfigFilename, sTarget, True)

        '' ====================================================================
        '' Row Created. Now we can add some controls not defined in the Designer

        Select Case Me.ColumnsCount

            ' The single-column layout folds the designer's side-by-side grid into five columns.
            ' It appends eight 4 px rows, moves cells of rows 0 and 1 down by 19 and rows 13 and
            ' 14 down by 8, moves columns 5-9 onto columns 0-4, and then collapses columns 5-14.
            Case 1
                '' ========================
                '' TOP/DOWN LAYOUT
                '' ========================

                '' modificare il layout perchè lo timer_tick possa riconoscerlo
                pnlLayout.SuspendLayout()
                pnlLayout.GrowStyle = TableLayoutPanelGrowStyle.AddRows
                Dim rowCount As Integer = pnlLayout.RowCount

                pnlLayout.RowCount = rowCount + 8
                For i As Integer = 1 To 8
                    pnlLayout.RowStyles.Add(New RowStyle(SizeType.Absolute, 4))
                Next

                Dim nHeigth As Integer = 16
                Dim r As Integer
                For c As Integer = 0 To 4
                    ' Rows are scanned from the last original row upward. Every move targets a
                    ' higher row, so a moved control is never visited again within the same
                    ' column.
                    For r = rowCount - 1 To 0 Step -1
                        Dim ctrlTest As Control
                        ctrlTest = pnlLayout.GetControlFromPosition(c, r)
                        If Not ctrlTest Is Nothing Then
                            Select Case r
                                ' In rows 15-18, controls spanning the full wide grid are cut to
                                ' fit five columns: a span of 14 becomes 4 and a span of 15
                                ' becomes 5.
                                Case 15 To 18
                                    Select Case pnlLayout.GetColumnSpan(ctrlTest)
                                        Case Is = 14
                                            pnlLayout.SetColumnSpan(ctrlTest, 4)
                                        Case Is = 15
                                            pnlLayout.SetColumnSpan(ctrlTest, 5)
                                    End Select
                                Case 0
                                    pnlLayout.SetCellPosition(ctrlTest, New TableLayoutPanelCellPosition(c, r + 19))
                                Case 1
                                    pnlLayout.SetCellPosition(ctrlTest, New TableLayoutPanelCellPosition(c, r + 19))
                                    ' After being moved to row r + 19, the row-1 control spans a
                                    ' single row, which ResizeRows sizes as row 20 at nine units
                                    ' tall.
                                    pnlLayout.SetRowSpan(ctrlTest, 1)
                                Case 13 To 14
                                    pnlLayout.SetCellPosition(ctrlTest, New TableLayoutPanelCellPosition(c, r + 8))
                            End Select
                        End If
                    Next

                Next

                ' This runs after the first pass, so cells in rows 0, 1, 13 and 14 of columns 0-4
                ' have already been emptied by the downward moves.
                For c As Integer = 5 To 9
                    For r = 0 To rowCount - 1
                        Dim ctrlTest As Control
                        ctrlTest = pnlLayout.GetControlFromPosition(c, r)
                        If Not ctrlTest Is Nothing Then
                            pnlLayout.SetCellPosition(ctrlTest, New TableLayoutPanelCellPosition(c - 5, r))
                        End If
                    Next
                Next

                ' Absolute width 0 removes columns 5-14 from the layout without deleting them, so
                ' later code can still address those column indexes.
                For c As Integer = 5 To 14
                    pnlLayout.ColumnStyles.Item(c).SizeType = SizeType.Absolute
                    pnlLayout.ColumnStyles.Item(c).Width = 0
                Next
                pnlLayout.ResumeLayout()

            ' The two-column layout only sets columns 10-14 to width 0 and keeps their existing
            ' SizeType. Any other ColumnsCount leaves the designer layout unchanged.
            Case 2

                ''' =======================
                ''' LEFT/RIGHT LAYOUT
                ''' =======================
                For c As Integer = 10 To 14
                    pnlLayout.ColumnStyles.Item(c).Width = 0
                Next

        End Select


        '' =============================================================================
        ''              ora gestiamo l'APT
        ''      metterlo dove serve, sopra o a lato
        '' ============================================================================

        Me.lblApt = New myPlusMinusButton()
        ' The button face uses the inverse of the label colours. "#" is the minus side and "@" the
        ' plus side; these are wired below to TimerStartStop and ChgAirport.
        With Me.lblApt
            .BackColor = c_ValuesFore
            .ForeColor = c_ValuesBack
            .ButtonMinusText = "#"
            .ButtonPlusText = "@"
            .ButtonBackColor = .ForeColor
            .ButtonForeColor = .BackColor
            .Font = fHighFont
        End With

        For nRwy As Integer = 1 To 2
            ' Runway buttons use indexes 1 and 2 of lblRwy; index 0 is not used here.
            Me.lblRwy(nRwy) = New myPlusMinusButton()
            With Me.lblRwy(nRwy)
                .Name = "lblRwy" & nRwy
                .BackColor = c_ValuesFore
                .ForeColor = c_ValuesBack
                .ButtonBackColor = .ForeColor
                .ButtonForeColor = .BackColor
                .Font = fHighFont
            End With
        Next

        CreateNotifyIcon()

        ' In the single-column layout, the first runway button goes to row 19, where the original
        ' row-0 controls were moved, and the airport button takes the vacated cell at column 0,
        ' row 0. Otherwise they sit in row 0 at columns 1 and 5. The second runway button is
        ' placed at column 10, which both layouts above set to zero width.
        Me.pnlLayout.Controls.Add(Me.lblRwy(1), 1, CInt(IIf(Me.ColumnsCount = 1, 19, 0)))
        Me.pnlLayout.SetColumnSpan(Me.lblRwy(1), 4)
        Me.pnlLayout.Controls.Add(Me.lblRwy(2), 10, 0)
        Me.pnlLayout.SetColumnSpan(Me.lblRwy(2), 4)
        Me.pnlLayout.Controls.Add(Me.lblApt, CInt(IIf(Me.ColumnsCount = 1, 0, 5)), 0)
        Me.pnlLayout.SetColumnSpan(Me.lblApt, 5)

        Me.lblApt.Anchor = CType(((((AnchorStyles.Top Or AnchorStyles.Bottom) _
                                     Or AnchorStyles.Left) _
                                     Or AnchorStyles.Right)), AnchorStyles)

        Me.lblApt.Refresh()

        For nRwy As Integer = 1 To 2
            Me.lblRwy(nRwy).Anchor = CType(((((AnchorStyles.Top Or AnchorStyles.Bottom) _
                                            Or AnchorStyles.Left) _
                                            Or AnchorStyles.Right)), AnchorStyles)
            Me.lblRwy(nRwy).Refresh()
            ' Plus and minus on either runway button step the runway selection forward and back.
            AddHandler Me.lblRwy(nRwy).PlusClick, AddressOf NextRwy
            AddHandler Me.lblRwy(nRwy).MinusClick, AddressOf PrevRwy
        Next

        SetTheme()


        Me.picDisplay1.BackColor = c_Back
        Me.picDisplay2.BackColor = c_Back
        Me.pnlLayout.BackColor = c_Back

        ' Each display is created at its picture box's size; ResizeControls later resizes and
        ' positions it.
        Me.dd(1) = New DigitalDisplay(Me.picDisplay1.Width, Me.picDisplay1.Height)
        Me.picDisplay1.Controls.Add(Me.dd(1))
        Me.dd(2) = New DigitalDisplay(Me.picDisplay2.Width, Me.picDisplay2.Height)
        Me.picDisplay2.Controls.Add(Me.dd(2))

        For nDd As Integer = 1 To 2
            With Me.dd(nDd)
                .ActiveColor = c_ValuesFore
                .BackgroundColor = c_Back
                .BackColor = c_Back
                .ScaleColor = c_LabelsFore
                .InactiveColor = c_ValuesBack
                .Location = New Point(0, 0)
                .Name = "Display" & nDd.ToString

                .GustColor = c_Gust
                .ArrowColor = c_Arrow

                .LabelFontName = fLblFont.FontFamily.Name
                .DigitFontName = fValFont.FontFamily.Name

                .Refresh()
            End With
        Next

        AddHandler lblApt.PlusClick, AddressOf ChgAirport
        AddHandler lblApt.MinusClick, AddressOf TimerStartStop


        ' The form's own mouse and double-click handlers also receive these events from the
        ' airport button, which covers that part of the form.
        AddHandler lblApt.MouseDown, AddressOf frmAWOS_MouseDown
        AddHandler lblApt.MouseMove, AddressOf frmAWOS_MouseMove
        AddHandler lblApt.MouseUp, AddressOf frmAWOS_MouseUp
        AddHandler lblApt.DoubleClick, AddressOf LblEti_DoubleClick

        ' Tooltip for Grid

        AddHandler dd(1).Click, AddressOf ShowTooltip
        ' A click shows the control's registered tooltip text for 4 seconds through ShowTooltip,
        ' instead of waiting for hover.
        AddHandler dd(2).Click, AddressOf ShowTooltip
        AddHandler lblQNH.Click, AddressOf ShowTooltip
        AddHandler lblQNHinches.Click, AddressOf ShowTooltip
        AddHandler lblQFEleft.Click, AddressOf ShowTooltip
        AddHandler lblQFEright.Click, AddressOf ShowTooltip
        AddHandler lblQFEleftIn.Click, AddressOf ShowTooltip
        AddHandler lblQFErightIn.Click, AddressOf ShowTooltip

        AddHandler lblTA.DoubleClick, AddressOf ChgTATL
        AddHandler lblTL.DoubleClick, AddressOf ChgTATL

        ' ContextMenuHandler matches this caption in lower case, ampersand included, so changing
        ' the text here requires changing its Case string.
        Dim mnuItem1 As New MenuItem("&Paste METAR")
        AddHandler mnuItem1.Click, AddressOf ContextMenuHandler

        Dim mnu As New ContextMenu
        mnu.MenuItems.Add(mnuItem1)
        lblMetar.ContextMenu = mnu

        ' These labels take the runway button font, which is fHighFont at this point.
        Me.lblOther.Font = Me.lblRwy(1).Font
        Me.lblPhenoms.Font = Me.lblRwy(1).Font
        Me.lblRMK.Font = Me.lblRwy(1).Font
        Me.lblMetar.Font = Me.lblRwy(1).Font

        ' ResizeControls exits while bStartInProgress is set, so the flag must be cleared before
        ' the call below for the first layout pass to happen.
        Me.bStartInProgress = False


        ResizeControls()
        Me.lblApt.Text = Me.SelectedAirport

        With Me.lvwLines

            .View = View.Details
            .BorderStyle = BorderStyle.None
            .Location = New Point(0, 0)
            ' The list covers the whole client area and stays hidden until shown elsewhere. Its
            ' single column takes 95 % of the width, for example 760 px of 800.
            .Size = ClientSize
            .Columns(0).Width = CInt(.Width * 0.95)
            .Visible = False
            .BackColor = c_ValuesBack
            .ForeColor = c_ValuesFore
            .Refresh()
        End With
        Me.ToolTip1.SetToolTip(Me.lvwLines, "Double Click on a row or Single Click outside to close")

        ' The argument is False only when the resolved data source is SourceOTHER.
        StartAirport(nManagerDataSource <> MetarDataSource.SourceOTHER)

        ' -9999 means no forced position; both coordinates must be set to move the window.
        If ForceX <> -9999 And ForceY <> -9999 Then
            Me.Left = CInt(ForceX)
            Me.Top = CInt(ForceY)
        End If

        If ForceNoBorder = 1 Then
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        End If

    End Sub

    ''' <summary>
    ''' Only labels that sit directly in TableLayoutPanels, which are themselves direct children of
    ''' the form, are reset. "VALUE" labels show "...." with no tooltip, and "BRIGHT" labels get the
    ''' inactive background.
    ''' </summary>
    Private Sub DisableAWOS()

        Me.dd(1).Active = False
        Me.dd(2).Active = False

        For Each ctrl As Control In Me.Controls.OfType(Of TableLayoutPanel)()
            For Each lbl As Control In ctrl.Controls.OfType(Of Label)()
                Select Case lbl.Tag
                    Case "VALUE"
                        lbl.Text = "...."
                        Me.ToolTip1.SetToolTip(lbl, "")
                    Case "BRIGHT"
                        lbl.BackColor = c_Inactive
                End Select
            Next
        Next

        Me.ToolTip1.SetToolTip(Me.dd(1), "Inactive")
        Me.ToolTip1.SetToolTip(Me.dd(2), "Inactive")
    End Sub

    Private Sub ContextMenuHandler(ByVal Sender As Object, ByVal e As EventArgs)
        Dim item As MenuItem = CType(Sender, MenuItem)
        Select Case item.Text.ToLower
            Case "&paste metar"
                If Clipboard.ContainsText(TextDataFormat.Text) Then
                    ' CR and LF are removed without adding a space, so copied multi-line text is
                    ' joined, for example "A" CR LF "B" becomes "AB".
                    Me.lblMetar.Text = Clipboard.GetText(TextDataFormat.Text).Replace(vbCr, "").Replace(vbLf, "")
                    UpdateMetarAndAirport()
                End If
        End Select
    End Sub

    Private Sub myTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles myTimer.Tick

        ' The timer is stopped while the METAR is fetched and applied, so the next 20 s interval
        ' counts from the end of this work.
        myTimer.Stop()
        Me.lblMetar.Text = GetMetar(Me.SelectedAirport)

        ' An interval below 20000 ms marks the first tick after the interval was set lower
        ' elsewhere. That tick applies the whole airport; every later tick at 20000 ms applies
        ' only the METAR.
        If myTimer.Interval < 20000 Then
            '' Primo Caricamento. Dopo 10 secondi, attivo activeAirport 
            ApplyAirport()
        Else
            ApplyMetar()
        End If
        myTimer.Interval = 20000
        myTimer.Start()
    End Sub

    Private Sub lblEtiVisibility_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblEtiVisibility.DoubleClick
        NoBorderForm()
    End Sub

    Private Sub LblEti_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        NoBorderForm()
    End Sub

    Private Sub ResizeControls()
        If bStartInProgress Then Exit Sub
        ' The panel is hidden during the changes to avoid repeated repaints. Rows are sized first
        ' so that ResizeLabel measures the labels in their final cells.
        pnlLayout.Visible = False
        ResizeRows()

        For Each ctrl As Control In Me.Controls.OfType(Of TableLayoutPanel)()
            For Each lbl As Control In ctrl.Controls.OfType(Of Label)()
                Select Case lbl.Tag
                    Case "LABEL", "BRIGHT", "VALUE"
                        ResizeLabel(CType(lbl, Label))
                    Case Else
                End Select
            Next
        Next
        pnlLayout.Refresh()

        If Not dd(1) Is Nothing Then
            dd(1).Size = New Size(picDisplay1.Width, picDisplay1.Height)
            ' The display is centred along the longer axis of its box. With both sized equally the
            ' offset is 0; for a 300 px wide box holding a 200 px display, x would be 50.
            If picDisplay1.Width > picDisplay1.Height Then
                dd(1).Location = New Point((picDisplay1.Width - dd(1).Width) \ 2, 0)
            Else
                dd(1).Location = New Point(0, (picDisplay1.Height - dd(1).Height) \ 2)

            End If
            dd(1).Refresh()
            ' The second display copies the first one's size and position, which relies on the two
            ' picture boxes having equal sizes.
            dd(2).Size = dd(1).Size
            dd(2).Location = dd(1).Location
            dd(2).Refresh()
        End If

        With Me.lvwLines
            .Size = ClientSize
            .Columns(0).Width = CInt(.Width * 0.95)
            If Not Me.lblApt Is Nothing Then .Font = Me.lblApt.Font
            .Refresh()
        End With

        pnlLayout.Visible = True
    End Sub
    '''
    '''  Ridimensiona righe siccome Table Layout non lo permette
    '''
    Private Sub ResizeRows()
        ' With On Error Resume Next, any failing step, such as a row index missing from RowStyles,
        ' is silently skipped.
        On Error Resume Next


        Dim nSize As Long
        Dim nWidth As Long
        Dim r As Integer


        nWidth = ClientSize.Width

        With pnlLayout
            .Location = New Point(0, 0)
            .Width = CInt(nWidth)
            .Height = ClientSize.Height

            If (ColumnsCount = 1) Then
                ' Single-column height is split into 28 units. Rows 2, 5, 7 and 11 are
                ' quarter-unit spacers and row 20 gets nine units; for a 560 px client this gives
                ' 20, 5 and 180 px. The 4 px rows added in SetupAWOS are overwritten with full
                ' units here.
                nSize = ClientSize.Height \ 28
                For r = 0 To .RowCount - 1
                    Select Case r
                        Case 2, 5, 7, 11
                            .RowStyles.Item(r).Height = CSng(nSize \ 4)
                        Case 20
                            .RowStyles.Item(r).Height = CSng(nSize * 9)
                        Case Else
                            .RowStyles.Item(r).Height = CSng(nSize)
                    End Select
                Next
            Else
                ' Two-column height is split into 16 units; for a 480 px client, rows are 30 px
                ' and spacers are 30 \ 4 = 7 px.
                nSize = ClientSize.Height \ 16
                For r = 0 To .RowCount - 1
                    Select Case r
                        Case 2, 5, 7, 11
                            .RowStyles.Item(r).Height = CSng(nSize \ 4)
                        Case Else
                            .RowStyles.Item(r).Height = CSng(nSize)
                    End Select
                Next

            End If

        End With
        pnlLayout.Refresh()

    End Sub
    Private Sub ResizePlusMinusButton(ByVal lblSample As myPlusMinusButton)
        ' The loop finds the largest point size from 4 to 100 at which the text plus an extra "m"
        ' still fits the display rectangle less 3 px. If 100 fits, 100 is kept; if 4 already
        ' overflows, the result is 3. Empty text leaves the font unchanged.
        On Error Resume Next

        Dim sSample As String = lblSample.Text

        If sSample.Length <= 0 Then Exit Sub

        Dim nNewSize As Integer = 100
        Dim Height As Integer
        Dim Width As Integer

        Width = lblSample.DisplayRectangle.Width - 3
        Height = lblSample.DisplayRectangle.Height - 3

        Using g As Graphics = lblSample.CreateGraphics()
            For nSize As Integer = 4 To 100

                Using fTest As New Font(lblSample.Font.FontFamily, nSize)
                    Dim testSize As SizeF = g.MeasureString(sSample & "m", fTest)
                    If testSize.Width > Width OrElse testSize.Height > Height Then
                        nNewSize = nSize - 1
                        Exit For
                    End If
                End Using
            Next
        End Using
        lblSample.Font = New Font(lblSample.Font.FontFamily, nNewSize)

    End Sub

    Private Sub FullScreen()
        ' If the form is borderless, whether from here or from NoBorderForm, it returns to a
        ' sizable normal window and is laid out again. Otherwise the border is removed and
        ' maximizing raises Resize, which relays the form out.
        If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
            Me.FormBorderStyle = FormBorderStyle.Sizable
            Me.WindowState = FormWindowState.Normal

            ResizeControls()
        Else
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.WindowState = FormWindowState.Maximized
        End If

    End Sub
    Private Sub NoBorderForm()
        ' Only the border is toggled, and the window state is kept. Restoring the border shrinks
        ' the client area, so controls are resized again.
        If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
            Me.FormBorderStyle = FormBorderStyle.Sizable
            ResizeControls()
        Else
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None

        End If
    End Sub

    Private Sub ShowTooltip(ByVal sender As Object, ByVal e As EventArgs)
        If TypeOf sender Is DigitalDisplay Then
            Dim diTemp As DigitalDisplay = CType(sender, DigitalDisplay)
            ' The text shown is whatever was last registered for the control with SetToolTip, and
            ' it is shown for 4000 ms.
            Me.ToolTip1.Show(Me.ToolTip1.GetToolTip(diTemp), diTemp, 4000)

        ElseIf TypeOf sender Is Label Then
            Dim lblTemp As Label = CType(sender, Label)
            Me.ToolTip1.Show(Me.ToolTip1.GetToolTip(lblTemp), lblTemp, 4000)
            Debug.Print(Me.ToolTip1.GetToolTip(lblTemp))
        End If
    End Sub

    '' Prende tutti i parametri configurabili da ini file
    Private Sub LoadSettings(Optional ByVal bCopyFrom As Boolean = False)
        ' Errors are ignored, so a missing file or unreadable entry leaves the affected fields
        ' with their prior values.
        On Error Resume Next


        Dim myIni As New Org.Mentalis.Files.IniReader("")
        myIni.Filename = ApplicationConfigFilename

        ' Only a stored value of 1 enables the option; 0, any other number or a missing key
        ' disables it.
        chkBallon = (myIni.ReadInteger("Settings", "Ballon", 0) = 1)

        nDataSource = CType(myIni.ReadInteger("Settings", "Source", MetarDataSource.LinkNOAA), MetarDataSource)

        ' The suffix names the local METAR file. Master and client share "METAR_MASTER.TXT", while
        ' a stand-alone instance uses its ICAO code, for example "METAR_LIRF.TXT". A client always
        ' reads through SourceOTHER.
        Dim suffix As String = ""
        If RunType = AWOSType.Client Then
            nDataSource = MetarDataSource.SourceOTHER
            suffix = "_MASTER"
        ElseIf RunType = AWOSType.StandAlone Then
            suffix = "_" & Apt.ICAO
        ElseIf RunType = AWOSType.Master Then
            suffix = "_MASTER"
        End If

        '' legge le opzioni relative alla sorgente dei dati
        Select Case nDataSource
            Case MetarDataSource.SourceIVAO
                nReloadInterval = myIni.ReadInteger("IVAO", "Reload", 120)
                NetworkWhazzupfile = sRunningDataFolder & System.IO.Path.DirectorySeparatorChar & "METAR" & suffix & ".TXT"
                OnlineStatusURL = myIni.ReadString("IVAO", "Metar", "http://www.ivao.aero/status.txt")
            Case MetarDataSource.LinkIVAO
                nReloadInterval = myIni.ReadInteger("LinkIVAO", "Reload", 120)
                NetworkWhazzupfile = sRunningDataFolder & System.IO.Path.DirectorySeparatorChar & "METAR" & suffix & ".TXT"
                OnlineStatusURL = myIni.ReadString("LinkIVAO", "Metar", "http://wx.ivao.aero/metar.php?")
            Case MetarDataSource.SourceVATSIM
                nReloadInterval = myIni.ReadInteger("VATSIM", "Reload", 120)
                NetworkWhazzupfile = sRunningDataFolder & System.IO.Path.DirectorySeparatorChar & "METAR" & suffix & ".TXT"
                OnlineStatusURL = myIni.ReadString("VATSIM", "Metar", "http://status.vatsim.net")
            Case MetarDataSource.LinkVATSIM
                nReloadInterval = myIni.ReadInteger("LinkVATSIM", "Reload", 120)
                NetworkWhazzupfile = sRunningDataFolder & System.IO.Path.DirectorySeparatorChar & "METAR" & suffix & ".TXT"
                OnlineStatusURL = myIni.ReadString("LinkVATSIM", "Metar", "http://metar.vatsim.net/metar.php")
            Case MetarDataSource.LinkNOAA
                nReloadInterval = myIni.ReadInteger("NOAA", "Reload", 120)
                NetworkWhazzupfile = sRunningDataFolder & System.IO.Path.DirectorySeparatorChar & "METAR" & suffix & ".TXT"
                OnlineStatusURL = myIni.ReadString("NOAA", "Metar", "http://aviationweather.gov/adds/metars/?std_trans=standard&chk_metars=on&station_ids=")
            Case MetarDataSource.SourceOTHER
                ' The OTHER source reads both the file path and the URL from the same key, and
                ' defaults to a 20 s reload.
                nReloadInterval = myIni.ReadInteger("OTHER", "Reload", 20)
                NetworkWhazzupfile = myIni.ReadString("OTHER", "Metar", "")
                OnlineStatusURL = myIni.ReadString("OTHER", "Metar", "")
        End Select

        ' The resolved source, which is always SourceOTHER for a client, is what SetupAWOS tests
        ' before StartAirport.
        nManagerDataSource = nDataSource
        If RunType = AWOSType.Client Then
            ' For a client, the path and URL read in the OTHER branch are replaced so that both
            ' point at the master's local file.
            NetworkWhazzupfile = sRunningDataFolder & System.IO.Path.DirectorySeparatorChar & "METAR" & suffix & ".TXT"
            OnlineStatusURL = NetworkWhazzupfile
        End If


        Dim nTheme As Integer = myIni.ReadInteger("Settings", "Theme", 0)

        ' Fonts are stored as strings, and each default is the serialized form of a built-in font,
        ' so a missing key yields that font.
        fValFont = StringToFont(myIni.ReadString("CustomColors", "ValuesFont", FontToString(New Font("Digital-7 Mono", 10))))
        fLblFont = StringToFont(myIni.ReadString("CustomColors", "LabelFont", FontToString(New Font("Microsoft Sans Serif", 8))))
        fHighFont = StringToFont(myIni.ReadString("CustomColors", "HighLabelFont", FontToString(New Font("Microsoft Sans Serif", 8))))
        ' ForceTheme -1 means no override of the theme read from the file.
        If ForceTheme <> -1 Then nTheme = ForceTheme

        ' The theme is applied after the fonts are loaded.
        ApplyTheme(nTheme)

        On Error Resume Next
        myIni = Nothing


    End Sub


End Class
