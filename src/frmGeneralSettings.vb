' Settings window for the METAR sources, reload intervals, theme and balloon option, drawn as a
' borderless, draggable form with a rounded outline. On load, SetControls lays out the controls
' and resets the step counter, LoadSettings fills the combo boxes and reads every value from the
' application INI file, and the balloon toggle image is synced. Save writes the same sections and
' keys back to that file and returns to the start form. The fields nStep, mousex and mousey are
' shared state: nStep drives which panel and buttons SetupPanels shows, and the mouse offsets link
' the MouseDown and MouseMove handlers during a drag.
Imports VirtualAWOS.Org.Mentalis.Files

Public Class frmGeneralSettings
    ''' <summary>
    ''' Reused by Sub_MouseMove as the scratch location for the form while it is dragged.
    ''' </summary>
    Dim Point As Point = New Point
    ''' <summary>
    ''' Current wizard step: ValidatePanel increments it, btnBack_Click decrements it, and
    ''' SetupPanels reads it to choose what is visible.
    ''' </summary>
    Dim nStep As Integer = 0
    ''' <summary>
    ''' Cursor offset from the form's top-left corner, captured on MouseDown so the form keeps the
    ''' same grip point while it moves.
    ''' </summary>
    Dim mousex, mousey As Integer
    Dim thisFont As System.Drawing.Font
    Dim iList As ImageList

    ''' <summary>
    ''' Keeps the grab offset while the left button is held. Example: form at (100,100), pressed at
    ''' screen (130,110), gives an offset of (30,10); moving the cursor to (200,150) places the form
    ''' at (170,140).
    ''' </summary>
    Sub Sub_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Point = System.Windows.Forms.Control.MousePosition()
            Point.X -= mousex
            Point.Y -= mousey
            Me.Location = Point
        End If
        Return
    End Sub

    Sub Sub_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        mousex = System.Windows.Forms.Control.MousePosition.X - Me.Location.X
        mousey = System.Windows.Forms.Control.MousePosition.Y - Me.Location.Y
        Return
    End Sub

    ''' <summary>
    ''' Each control is written under an explicit section and key, and these match the reads in
    ''' LoadSettings. The combo boxes are stored as list indexes, not text, so reordering the
    ''' Items.Add calls changes what saved values mean.
    ''' </summary>
    Private Sub SaveSettings()
        Dim m_IniFile As IniReader = New IniReader("")
        m_IniFile.Filename = ApplicationConfigFilename

        m_IniFile.Section = "Settings"
        m_IniFile.Write("Settings", "Source", cboSource.SelectedIndex)
        m_IniFile.Write("Settings", "Theme", cboTheme.SelectedIndex)

        m_IniFile.Write("IVAO", "Metar", txtIVAO.Text)
        m_IniFile.Write("LinkIVAO", "Metar", txtIVAOdirect.Text)
        m_IniFile.Write("VATSIM", "Metar", txtVATSIM.Text)
        m_IniFile.Write("LinkVATSIM", "Metar", txtVATSIMdirect.Text)
        m_IniFile.Write("OTHER", "Metar", txtOTHER.Text)
        m_IniFile.Write("NOAA", "Metar", txtNOAA.Text)
        m_IniFile.Write("IVAO", "Reload", nrReloadIVAO.Value.ToString)
        m_IniFile.Write("LinkIVAO", "Reload", nrReloadLinkIVAO.Value.ToString)
        m_IniFile.Write("VATSIM", "Reload", nrReloadVATSIM.Value.ToString)
        m_IniFile.Write("LinkVATSIM", "Reload", nrReloadLinkVATSIM.Value.ToString)
        m_IniFile.Write("OTHER", "Reload", nrReloadOTHER.Value.ToString)
        m_IniFile.Write("NOAA", "Reload", nrReloadNOAA.Value.ToString)
        ' Stored as 1 or 0; LoadSettings treats only 1 as checked and defaults to 1, so a missing
        ' key shows balloons.
        m_IniFile.Write("Settings", "Ballon", IIf(chkBallon.Checked = True, 1, 0))

        m_IniFile = Nothing
    End Sub

    ''' <summary>
    ''' Adds the combo items on every call, so it must run only once per form instance, as Load
    ''' does.
    ''' </summary>
    Private Sub LoadSettings(Optional ByVal bCopyFrom As Boolean = False)
        cboSource.Items.Add("IVAO Random Link")
        cboSource.Items.Add("IVAO Direct Link")
        cboSource.Items.Add("VATSIM Random Link")
        cboSource.Items.Add("VATSIM Direct Link")
        cboSource.Items.Add("NOAA")
        cboSource.Items.Add("File Path")

        cboTheme.Items.Add("Lime")
        cboTheme.Items.Add("Ambra")
        cboTheme.Items.Add("Blue")

        ' "Custom" must stay the last theme item, because cboTheme_SelectedIndexChanged shows
        ' btnCustom only for the last index.
        cboTheme.Items.Add("White Background")
        cboTheme.Items.Add("Custom")

        ' From here, any failing read or assignment is skipped and that control keeps its designer
        ' value. For example, a NumericUpDown value outside its Minimum/Maximum throws and is
        ' passed over.
        On Error Resume Next

        Dim m_IniFile As IniReader = New IniReader("")
        m_IniFile.Filename = ApplicationConfigFilename

        txtIVAO.Text = m_IniFile.ReadString("IVAO", "Metar", "http://www.ivao.aero/status.txt")
        txtIVAOdirect.Text = m_IniFile.ReadString("LinkIVAO", "Metar", "http://wx.ivao.aero/metar.php")
        txtVATSIM.Text = m_IniFile.ReadString("VATSIM", "Metar", "http://status.vatsim.net")
        txtVATSIMdirect.Text = m_IniFile.ReadString("LinkVATSIM", "Metar", "http://metar.vatsim.net/metar.php")

        txtNOAA.Text = m_IniFile.ReadString("NOAA", "Metar", "http://aviationweather.gov/adds/metars/?std_trans=standard&chk_metars=on&station_ids=")
        txtOTHER.Text = m_IniFile.ReadString("OTHER", "Metar", "")

        nrReloadIVAO.Value = m_IniFile.ReadInteger("IVAO", "Reload", 120)
        nrReloadLinkIVAO.Value = m_IniFile.ReadInteger("LinkIVAO", "Reload", 120)
        nrReloadVATSIM.Value = m_IniFile.ReadInteger("VATSIM", "Reload", 120)
        nrReloadLinkVATSIM.Value = m_IniFile.ReadInteger("LinkVATSIM", "Reload", 120)
        nrReloadNOAA.Value = m_IniFile.ReadInteger("NOAA", "Reload", 120)
        nrReloadOTHER.Value = m_IniFile.ReadInteger("OTHER", "Reload", 20)
        chkBallon.Checked = (m_IniFile.ReadInteger("Settings", "Ballon", 1) = 1)

        On Error Resume Next
        ' An index outside the item list throws and is skipped, so SelectedIndex stays -1 and the
        ' next line falls back to the "NOAA" entry.
        cboSource.SelectedIndex = m_IniFile.ReadInteger("Settings", "Source", MetarDataSource.LinkNOAA)
        cboSource.SelectedIndex = IIf(cboSource.SelectedIndex = -1, MetarDataSource.LinkNOAA, cboSource.SelectedIndex)


        ' Setting SelectedIndex raises SelectedIndexChanged, which sets btnCustom's visibility for
        ' the loaded theme.
        cboTheme.SelectedIndex = m_IniFile.ReadInteger("Settings", "Theme", 0)

        ' An out-of-range stored theme index is skipped by On Error Resume Next, leaving -1, so
        ' this falls back to the first theme.
        cboTheme.SelectedIndex = IIf(cboTheme.SelectedIndex = -1, 0, cboTheme.SelectedIndex)

        m_IniFile = Nothing
    End Sub

    ''' <summary>
    ''' First hides every panel except the app bar, along with the navigation buttons, and then
    ''' shows only what the current step needs.
    ''' </summary>
    Private Sub SetupPanels()
        Dim ctrl As Control
        For Each ctrl In Me.Controls
            If TypeOf ctrl Is Panel Then
                If Not ctrl.Name = pnlappbar.Name Then
                    ctrl.Visible = False
                End If
            End If
        Next

        btnNext.Visible = False
        btnBack.Visible = False
        btnYes.Visible = False
        btnDeleteConfirm.Visible = False

        Select Case nStep
            Case 0
                btnBack.Visible = True
                pnlNetwork.Visible = True
                lblInfoOp.Text = "Select an option"
                lblInfoOp.Visible = True
            Case 1
                btnNext.Visible = True
                btnBack.Visible = True
                pnlNetwork.Visible = True
                lblInfoOp.Text = "Setup Rack Layout"
                lblInfoOp.Visible = True
            ' Only clamps nStep back to 1; the panels and buttons hidden above stay hidden until
            ' the next call.
            Case Is > 1
                nStep = 1
        End Select
    End Sub

    ''' <summary>
    ''' Every call advances nStep by one, even when errors are found. The only visible effect of a
    ''' failed check is lblNetworkError.
    ''' </summary>
    Private Sub ValidatePanel()
        Select Case nStep
            Case 1
                lblNetworkError.Text = ""
                txtIVAO.Text = txtIVAO.Text.Trim
                ' Messages are appended with a leading space, so several failures appear together
                ' on one label.
                If txtIVAO.Text = "" Then lblNetworkError.Text &= " Name missing"

                ' Slashes are stripped before the checks. For example, " a/b " is trimmed to "a/b"
                ' and becomes "ab".
                txtIVAO.Text = txtIVAO.Text.Replace("/", "").Replace("\", "")
                If Not FilenameIsOK(txtIVAO.Text) Then lblNetworkError.Text &= " Not a valid name"
                ' The existence check runs only when the text box is enabled and no earlier
                ' message has been set.
                If txtIVAO.Enabled And lblNetworkError.Text = "" Then
                    If FileExists(sLayoutTemplateFolder & System.IO.Path.DirectorySeparatorChar & txtIVAO.Text & ".ini") Then lblNetworkError.Text &= " " & UCase(txtIVAO.Text) & " already exists"
                End If

                lblNetworkError.Visible = (lblNetworkError.Text <> "")
        End Select
        nStep += 1
    End Sub

    ''' <summary>
    ''' Shows a new start form before disposing this one.
    ''' </summary>
    Private Sub CloseForm()
        Dim startForm As New frmStart
        startForm.Show()
        Me.Dispose()
    End Sub

#Region " *** Events ******************************************************* "
    Private Sub frmGeneralSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = sApplicationName & " - Settings"
        ' Layout comes first, and it resets nStep to 0 before LoadSettings fills the values.
        SetControls()

        ' The image keys "0" and "1" are the ones chkToggleImage picks from the checkbox state.
        iList = New ImageList
        iList.ColorDepth = ColorDepth.Depth24Bit
        iList.ImageSize = New Size(90, 28)
        iList.Images.Add("0", My.Resources.toggleOFF)
        iList.Images.Add("1", My.Resources.toggleON)

        AddHandler Me.MouseMove, AddressOf Sub_MouseMove
        AddHandler Me.MouseDown, AddressOf Sub_MouseDown

        AddHandler lblTitle.MouseMove, AddressOf Sub_MouseMove
        AddHandler lblTitle.MouseDown, AddressOf Sub_MouseDown

        AddHandler btnYes.MouseEnter, AddressOf btn_MouseEnter
        AddHandler btnYes.MouseLeave, AddressOf btn_MouseLeave

        AddHandler btnNo.MouseEnter, AddressOf btn_MouseEnter
        AddHandler btnNo.MouseLeave, AddressOf btn_MouseLeave

        AddHandler btnBack.MouseEnter, AddressOf btn_MouseEnter
        AddHandler btnBack.MouseLeave, AddressOf btn_MouseLeave

        AddHandler btnNext.MouseEnter, AddressOf btn_MouseEnter
        AddHandler btnNext.MouseLeave, AddressOf btn_MouseLeave

        AddHandler btnSave.MouseEnter, AddressOf btnApp_MouseEnter
        AddHandler btnSave.MouseLeave, AddressOf btnApp_MouseLeave

        AddHandler btnImportAirports.MouseEnter, AddressOf btn_HelpEnter
        AddHandler btnImportAirports.MouseLeave, AddressOf btn_HelpLeave
        AddHandler btnAppData.MouseEnter, AddressOf btn_HelpEnter
        AddHandler btnAppData.MouseLeave, AddressOf btn_HelpLeave
        AddHandler btnCustom.MouseEnter, AddressOf btn_HelpEnter
        AddHandler btnCustom.MouseLeave, AddressOf btn_HelpLeave

        With chkBallon
            .AutoSize = True
            .Text = "Show Ballons"
            .BackgroundImage = Nothing
            .ImageList = iList
            .BackColor = Me.BackColor
            AddHandler .CheckStateChanged, AddressOf chkToggleImage
        End With

        LoadSettings()
        ' Called directly because CheckStateChanged fires only when LoadSettings actually changes
        ' Checked, and an unchanged value would otherwise leave no image set.
        chkToggleImage(chkBallon, e)
    End Sub

    Private Sub cbo_PaintBorder(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        ' Draws a solid dark-blue border around the sender's client area, then a 2-pixel rectangle
        ' built from the combo's location and size, each grown by one pixel.
        Dim graph As System.Drawing.Graphics = e.Graphics
        ControlPaint.DrawBorder(graph, sender.ClientRectangle, _
                                Color.DarkBlue, ButtonBorderStyle.Solid)

        Dim CurrentCombo As ComboBox = CType(sender, ComboBox)

        ' Markup a little rectangle to indicate focus. 
        Dim CurrentComboRectangle As New Rectangle(CurrentCombo.Location.X - 1, CurrentCombo.Location.Y - 1, _
            CurrentCombo.Width + 1, CurrentCombo.Height + 1)

        Dim p As New Pen(Color.DarkBlue, 2)
        e.Graphics.DrawRectangle(p, CurrentComboRectangle)

        CurrentCombo.Refresh()


    End Sub

#End Region

    Private Sub picClose_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CloseForm()
    End Sub

#Region " *** Control Painting ********************************************** "

    Private Sub SetControls()
        ' Centres the form in the screen's working area. Example: a 1920x1040 area at (0,0) and a
        ' 600x400 form give Top 320 and Left 660.
        Dim wa As Rectangle = Screen.FromControl(Me).WorkingArea
        Me.Top = wa.Top + CInt((wa.Height / 2) - (Me.Height / 2))
        Me.Left = wa.Left + CInt((wa.Width / 2) - (Me.Width / 2))

        btnCtrlMaximize.Visible = False
        btnCtrlClose.Location = New Point(Me.Width - btnCtrlClose.Width - 3, 1)
        btnCtrlMinimize.Location = New Point(btnCtrlClose.Left - btnCtrlMinimize.Width, 1)

        ' The app bar is pinned to the bottom 70 pixels, and pnlNetwork fills the space between
        ' the title and the app bar.
        pnlappbar.Width = Me.Width - 2 : pnlappbar.Left = 1
        pnlappbar.Height = 70
        pnlappbar.Top = Me.Height - pnlappbar.Height

        With pnlNetwork
            .Visible = True
            .Width = Me.Width - 2 : .Left = 1
            .Top = lblTitle.Height + lblTitle.Top
            .Height = pnlappbar.Top - .Top
        End With

        ' Yes sits at the right edge and No sits to its left; the later buttons copy these two
        ' positions, so the buttons of each step overlap in the same slots.
        btnYes.Left = pnlappbar.Width - btnYes.Width - 10
        btnNo.Left = btnYes.Left - btnYes.Width - 10
        btnYes.Top = (pnlappbar.Height - btnYes.Height) \ 2
        btnNo.Top = btnYes.Top
        btnYes.Visible = False
        btnNo.Visible = False

        btnBack.Location = btnNo.Location
        btnBack.Visible = False
        btnNext.Location = btnYes.Location
        btnNext.Visible = False
        ' Next is resized before Save copies its size, so Save ends up the size of Back.
        btnNext.Size = btnBack.Size

        btnSave.Location = btnNext.Location
        btnSave.Size = btnNext.Size
        btnSave.Visible = True

        btnDeleteConfirm.Location = btnYes.Location
        btnDeleteCancel.Location = btnNo.Location
        btnDeleteConfirm.Visible = False
        btnDeleteCancel.Visible = False

        With lblInfoOp
            .Left = 20
            .Width = btnNo.Left - lblInfoHover.Left
            .Top = btnYes.Top
            .Visible = False
        End With
        lblInfoHover.Location = lblInfoOp.Location
        lblInfoHover.Size = lblInfoOp.Size

        lblNetworkError.Text = ""

        ' Starts the wizard at step 0, where Back is the only navigation button.
        nStep = 0
        SetupPanels()
    End Sub

    Private Sub chkToggleImage(ByVal sender As Object, ByVal e As System.EventArgs)
        With CType(sender, CheckBox)
            ' Selects the "1" (on) or "0" (off) image added to iList in Load.
            .ImageKey = IIf(.Checked, "1", "0")
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Builds a rounded rectangle with 4-pixel corner arcs, going clockwise from the top-left, and
    ''' draws it as a 2-pixel black edge. The same path then becomes the window Region, which clips
    ''' the form to that shape.
    ''' </summary>
    Private Sub thisForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim radius As Integer
        Dim myPath As New System.Drawing.Drawing2D.GraphicsPath

        ' set radius
        radius = 4

        myPath.StartFigure()

        myPath.AddArc(New Rectangle(0, 0, radius, radius), 180, 90)

        myPath.AddLine(radius, 0, Me.Width - radius, 0)

        myPath.AddArc(New Rectangle(Me.Width - radius, 0, radius, radius), -90, 90)

        myPath.AddLine(Me.Width, radius, Me.Width, Me.Height - radius)

        myPath.AddArc(New Rectangle(Me.Width - radius - 1, Me.Height - radius - 1, radius, radius), 0, 90)

        myPath.AddLine(Me.Width - radius, Me.Height, radius, Me.Height)

        myPath.AddArc(New Rectangle(0, Me.Height - radius, radius, radius), 90, 90)

        myPath.CloseFigure()

        ' Draw the edge of the figure
        Dim edgePen As New Pen(System.Drawing.Color.Black, 2)
        e.Graphics.DrawPath(edgePen, myPath)
        edgePen.Dispose()

        ' Set region, and release the one it replaces
        Dim oldRegion As Region = Me.Region
        Me.Region = New Region(myPath)
        If oldRegion IsNot Nothing Then oldRegion.Dispose()
        myPath.Dispose()
    End Sub

    Private Sub frmGeneralSettings_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Skipped while minimized. The rectangle is one pixel smaller than the client area because
        ' DrawRectangle covers width+1 by height+1 pixels.
        If Me.WindowState <> FormWindowState.Minimized Then
            Dim border As New Rectangle(0, 0, Me.ClientSize.Width - 1, Me.ClientSize.Height - 1)
            Dim G As Graphics
            G = Me.CreateGraphics

            G.DrawRectangle(Pens.DarkBlue, border)
            G.Dispose()
        End If
    End Sub

#End Region

#Region " *** Events ******************************************************* "

    Private Sub btnCtrlClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCtrlClose.Click
        CloseForm()
    End Sub

    Private Sub btnCtrlMinimize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCtrlMinimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub btnCtrlMaximize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCtrlMaximize.Click
        Me.WindowState = FormWindowState.Maximized
    End Sub


    ''' <summary>
    ''' Writes settings before closing, because CloseForm disposes the controls whose values are
    ''' saved.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveSettings()
        CloseForm()
    End Sub

    ''' <summary>
    ''' Hides the Yes/No/Back buttons and every panel except the app bar, without changing nStep.
    ''' </summary>
    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        btnYes.Visible = False
        btnNo.Visible = False
        btnBack.Visible = False

        Dim ctrl As Control
        For Each ctrl In Me.Controls
            If TypeOf ctrl Is Panel Then
                If Not ctrl.Name = pnlappbar.Name Then
                    ctrl.Visible = False
                End If
            End If
        Next

        lblInfoOp.Text = "Select an option"
    End Sub

    ''' <summary>
    ''' ValidatePanel advances the step and SetupPanels then shows it; SetupPanels clamps any step
    ''' above 1 back to 1.
    ''' </summary>
    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        ValidatePanel()
        SetupPanels()
        If nStep > 4 Then
            SaveSettings()
            nStep = 0
            SetupPanels()
        End If
    End Sub
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ValidatePanel()
        SetupPanels()
    End Sub
    ''' <summary>
    ''' At step 0, Back takes nStep to -1, which closes the form and returns to the start form.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        lblNetworkError.Text = ""
        nStep -= 1
        If nStep < 0 Then
            CloseForm()
        Else
            SetupPanels()
        End If
    End Sub
    ''' <summary>
    ''' The button's Tag supplies the hint text shown in lblInfoHover while the pointer is over a
    ''' navigation button.
    ''' </summary>
    Private Sub btn_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim obj As Windows.Forms.Button = CType(sender, Windows.Forms.Button)
        obj.BackColor = Color.Lime
        lblInfoHover.Text = obj.Tag
        lblInfoHover.Visible = True
    End Sub
    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim obj As Windows.Forms.Button = CType(sender, Windows.Forms.Button)
        obj.BackColor = Color.ForestGreen
        lblInfoHover.Text = ""
        lblInfoHover.Visible = False
    End Sub
    ''' <summary>
    ''' Same highlight as btn_MouseEnter, but the hint goes to lblInfoOp, which also carries the
    ''' step caption.
    ''' </summary>
    Private Sub btnApp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim obj As Windows.Forms.Button = CType(sender, Windows.Forms.Button)
        obj.BackColor = Color.Lime
        lblInfoOp.Text = obj.Tag
        lblInfoOp.Visible = True
    End Sub
    Private Sub btnApp_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim obj As Windows.Forms.Button = CType(sender, Windows.Forms.Button)
        obj.BackColor = Color.ForestGreen
        lblInfoOp.Text = ""
        lblInfoOp.Visible = False
    End Sub
    ''' <summary>
    ''' Help-style buttons only show their Tag text and keep their colour.
    ''' </summary>
    Private Sub btn_HelpEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim obj As Windows.Forms.Button = CType(sender, Windows.Forms.Button)
        lblInfoOp.Text = obj.Tag
        lblInfoOp.Visible = True
    End Sub
    Private Sub btn_HelpLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim obj As Windows.Forms.Button = CType(sender, Windows.Forms.Button)
        lblInfoOp.Text = ""
        lblInfoOp.Visible = False
    End Sub
    Private Sub cboTheme_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTheme.SelectedIndexChanged
        ' True only for the last item, which LoadSettings adds as "Custom".
        btnCustom.Visible = cboTheme.SelectedIndex = cboTheme.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Opens the colour dialog modally over this form at the same position and size. ShowDialog
    ''' does not dispose the form, so it is disposed here.
    ''' </summary>
    Private Sub btnCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCustom.Click
        Dim customForm As New frmCustomColor
        customForm.Location = Me.Location
        customForm.Size = Me.Size
        customForm.ShowInTaskbar = False
        customForm.ShowDialog()
        customForm.Dispose()
        customForm = Nothing
    End Sub

    Private Sub btnImportAirports_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportAirports.Click
        ' Create an instance of the open file dialog box.
        Dim openFileDialog1 As OpenFileDialog = New OpenFileDialog()
        Dim myStream As System.IO.Stream = Nothing

        Dim connectionOK As Boolean = False

        ' Set filter options and filter index.
        With openFileDialog1
            .Filter = "PMDG file (wpnavapt)|wpnavapt.txt|Generic FMC files (Airports.txt)|Airports.txt|Text files (*.txt)|*.txt|All files (*.*)|*.*"
            ' FilterIndex is 1-based, so the "Airports.txt" filter is preselected.
            .FilterIndex = 2
            .Multiselect = False

            .CheckFileExists = True
            .CheckPathExists = True

            .RestoreDirectory = True

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    ' The file is opened only to prove it is readable and is closed in Finally;
                    ' ImportAirports gets the path and reopens it itself.
                    myStream = .OpenFile()
                    connectionOK = True
                Catch Ex As Exception
                    MessageBox.Show("Cannot read file " & vbNewLine & .FileName & vbLf & "from disk. Original error: " & Ex.Message, Me.Text)
                Finally
                    ' Check this again, since we need to make sure we didn't throw an exception on open.
                    If (myStream IsNot Nothing) Then
                        myStream.Close()
                    End If
                End Try

                ' Set only when OpenFile succeeded, so a file that cannot be read never reaches
                ' ImportAirports.
                If connectionOK Then
                    ImportAirports(.FileName)
                End If
            End If

        End With

    End Sub
    Private Sub btnAppData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAppData.Click
        ' Opens Explorer on the application data folder.
        System.Diagnostics.Process.Start("Explorer.exe", sAppDataFolder)
    End Sub

#End Region
End Class
