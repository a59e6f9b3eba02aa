Partial Class frmAWOS
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione WinForm
    'Può essere modificata in Progettazione WinForm.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAWOS))
        Me.lblEtiDensity = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblEtiTemp = New System.Windows.Forms.Label()
        Me.lblEtiQNH = New System.Windows.Forms.Label()
        Me.lblTA = New System.Windows.Forms.Label()
        Me.lblQNH = New System.Windows.Forms.Label()
        Me.lblQNHinches = New System.Windows.Forms.Label()
        Me.pnlLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.lblOther = New System.Windows.Forms.Label()
        Me.lblRMK = New System.Windows.Forms.Label()
        Me.lblRwyElevR = New System.Windows.Forms.Label()
        Me.lblTempC = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.picDisplay1 = New System.Windows.Forms.PictureBox()
        Me.lblTempF = New System.Windows.Forms.Label()
        Me.lblRwyElevL = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblTL = New System.Windows.Forms.Label()
        Me.lblEtiVisibility = New System.Windows.Forms.Label()
        Me.lblVIS = New System.Windows.Forms.Label()
        Me.lblVISum = New System.Windows.Forms.Label()
        Me.lblDewpointC = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblDewPointF = New System.Windows.Forms.Label()
        Me.lblEtiDewpoint = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblCloudType1 = New System.Windows.Forms.Label()
        Me.lblCloudFt1 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblCloudType2 = New System.Windows.Forms.Label()
        Me.lblCloudFt2 = New System.Windows.Forms.Label()
        Me.lbl98 = New System.Windows.Forms.Label()
        Me.label99 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblCloudType3 = New System.Windows.Forms.Label()
        Me.lblCloudFt3 = New System.Windows.Forms.Label()
        Me.lblDensity = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.picDisplay2 = New System.Windows.Forms.PictureBox()
        Me.lblEtiWX = New System.Windows.Forms.Label()
        Me.lblPhenoms = New System.Windows.Forms.Label()
        Me.lblRVRetiLeft = New System.Windows.Forms.Label()
        Me.lblRVRLeft = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblQFEleft = New System.Windows.Forms.Label()
        Me.lblQFEetiLeft = New System.Windows.Forms.Label()
        Me.lblQFEleftIn = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lblRVRetiRight = New System.Windows.Forms.Label()
        Me.lblRVRright = New System.Windows.Forms.Label()
        Me.lblQFEright = New System.Windows.Forms.Label()
        Me.lblQFErightIn = New System.Windows.Forms.Label()
        Me.lblQFEetiRight = New System.Windows.Forms.Label()
        Me.lblRVRrightUnit = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblEtiRMK = New System.Windows.Forms.Label()
        Me.lblEtiInfo = New System.Windows.Forms.Label()
        Me.lblMetar = New System.Windows.Forms.Label()
        Me.lblRVRleftUnit = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Ora = New System.Windows.Forms.ColumnHeader()
        Me.Testo = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader()
        Me.lvwLines = New System.Windows.Forms.ListView()
        Me.pnlLayout.SuspendLayout()
        CType(Me.picDisplay1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDisplay2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblEtiDensity
        '
        Me.lblEtiDensity.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEtiDensity.BackColor = System.Drawing.Color.Lime
        Me.pnlLayout.SetColumnSpan(Me.lblEtiDensity, 2)
        Me.lblEtiDensity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiDensity.ForeColor = System.Drawing.Color.Black
        Me.lblEtiDensity.Location = New System.Drawing.Point(335, 182)
        Me.lblEtiDensity.Margin = New System.Windows.Forms.Padding(2)
        Me.lblEtiDensity.Name = "lblEtiDensity"
        Me.lblEtiDensity.Size = New System.Drawing.Size(140, 16)
        Me.lblEtiDensity.TabIndex = 48
        Me.lblEtiDensity.Tag = "BRIGHT"
        Me.lblEtiDensity.Text = "Density Alt"
        Me.lblEtiDensity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(567, 20)
        Me.Label12.Margin = New System.Windows.Forms.Padding(0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 20)
        Me.Label12.TabIndex = 46
        Me.Label12.Tag = "LABEL"
        Me.Label12.Text = "In/Hg"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(297, 20)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 20)
        Me.Label10.TabIndex = 44
        Me.Label10.Tag = "LABEL"
        Me.Label10.Text = "hPa"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiTemp
        '
        Me.lblEtiTemp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEtiTemp.BackColor = System.Drawing.Color.Lime
        Me.lblEtiTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiTemp.ForeColor = System.Drawing.Color.Black
        Me.lblEtiTemp.Location = New System.Drawing.Point(425, 122)
        Me.lblEtiTemp.Margin = New System.Windows.Forms.Padding(2)
        Me.lblEtiTemp.Name = "lblEtiTemp"
        Me.lblEtiTemp.Size = New System.Drawing.Size(50, 16)
        Me.lblEtiTemp.TabIndex = 43
        Me.lblEtiTemp.Tag = "BRIGHT"
        Me.lblEtiTemp.Text = "Temp°"
        Me.lblEtiTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEtiQNH
        '
        Me.lblEtiQNH.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEtiQNH.BackColor = System.Drawing.Color.Lime
        Me.lblEtiQNH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiQNH.ForeColor = System.Drawing.Color.Black
        Me.lblEtiQNH.Location = New System.Drawing.Point(425, 22)
        Me.lblEtiQNH.Margin = New System.Windows.Forms.Padding(2)
        Me.lblEtiQNH.Name = "lblEtiQNH"
        Me.lblEtiQNH.Size = New System.Drawing.Size(50, 16)
        Me.lblEtiQNH.TabIndex = 40
        Me.lblEtiQNH.Tag = "BRIGHT"
        Me.lblEtiQNH.Text = "QNH"
        Me.lblEtiQNH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTA
        '
        Me.lblTA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTA.BackColor = System.Drawing.Color.Black
        Me.lblTA.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTA.ForeColor = System.Drawing.Color.Lime
        Me.lblTA.Location = New System.Drawing.Point(479, 62)
        Me.lblTA.Margin = New System.Windows.Forms.Padding(2)
        Me.lblTA.Name = "lblTA"
        Me.lblTA.Size = New System.Drawing.Size(86, 16)
        Me.lblTA.TabIndex = 39
        Me.lblTA.Tag = "VALUE"
        Me.lblTA.Text = "2000"
        Me.lblTA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQNH
        '
        Me.lblQNH.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQNH.BackColor = System.Drawing.Color.Black
        Me.lblQNH.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQNH.ForeColor = System.Drawing.Color.Lime
        Me.lblQNH.Location = New System.Drawing.Point(335, 22)
        Me.lblQNH.Margin = New System.Windows.Forms.Padding(2)
        Me.lblQNH.Name = "lblQNH"
        Me.lblQNH.Size = New System.Drawing.Size(86, 16)
        Me.lblQNH.TabIndex = 37
        Me.lblQNH.Tag = "VALUE"
        Me.lblQNH.Text = "1013"
        Me.lblQNH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQNHinches
        '
        Me.lblQNHinches.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQNHinches.BackColor = System.Drawing.Color.Black
        Me.lblQNHinches.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQNHinches.ForeColor = System.Drawing.Color.Lime
        Me.lblQNHinches.Location = New System.Drawing.Point(479, 22)
        Me.lblQNHinches.Margin = New System.Windows.Forms.Padding(2)
        Me.lblQNHinches.Name = "lblQNHinches"
        Me.lblQNHinches.Size = New System.Drawing.Size(86, 16)
        Me.lblQNHinches.TabIndex = 36
        Me.lblQNHinches.Tag = "VALUE"
        Me.lblQNHinches.Text = "29,92"
        Me.lblQNHinches.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlLayout
        '
        Me.pnlLayout.ColumnCount = 15
        Me.pnlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.pnlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.pnlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.pnlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.pnlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.pnlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.pnlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.pnlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.0!))
        Me.pnlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.pnlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.pnlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.pnlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.pnlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.pnlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.pnlLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 4.0!))
        Me.pnlLayout.Controls.Add(Me.lblOther, 1, 17)
        Me.pnlLayout.Controls.Add(Me.lblRMK, 1, 16)
        Me.pnlLayout.Controls.Add(Me.lblQNH, 6, 1)
        Me.pnlLayout.Controls.Add(Me.lblQNHinches, 8, 1)
        Me.pnlLayout.Controls.Add(Me.lblRwyElevR, 14, 0)
        Me.pnlLayout.Controls.Add(Me.lblEtiQNH, 7, 1)
        Me.pnlLayout.Controls.Add(Me.Label10, 5, 1)
        Me.pnlLayout.Controls.Add(Me.Label12, 9, 1)
        Me.pnlLayout.Controls.Add(Me.lblTempC, 6, 6)
        Me.pnlLayout.Controls.Add(Me.Label3, 5, 6)
        Me.pnlLayout.Controls.Add(Me.picDisplay1, 0, 1)
        Me.pnlLayout.Controls.Add(Me.lblTempF, 8, 6)
        Me.pnlLayout.Controls.Add(Me.lblRwyElevL, 0, 0)
        Me.pnlLayout.Controls.Add(Me.lblEtiTemp, 7, 6)
        Me.pnlLayout.Controls.Add(Me.Label6, 9, 6)
        Me.pnlLayout.Controls.Add(Me.lblTA, 8, 3)
        Me.pnlLayout.Controls.Add(Me.Label17, 6, 4)
        Me.pnlLayout.Controls.Add(Me.lblTL, 8, 4)
        Me.pnlLayout.Controls.Add(Me.lblEtiVisibility, 6, 10)
        Me.pnlLayout.Controls.Add(Me.lblVIS, 8, 10)
        Me.pnlLayout.Controls.Add(Me.lblVISum, 9, 10)
        Me.pnlLayout.Controls.Add(Me.lblDewpointC, 6, 8)
        Me.pnlLayout.Controls.Add(Me.Label20, 5, 8)
        Me.pnlLayout.Controls.Add(Me.lblDewPointF, 8, 8)
        Me.pnlLayout.Controls.Add(Me.lblEtiDewpoint, 7, 8)
        Me.pnlLayout.Controls.Add(Me.Label23, 9, 8)
        Me.pnlLayout.Controls.Add(Me.Label24, 9, 3)
        Me.pnlLayout.Controls.Add(Me.Label26, 5, 12)
        Me.pnlLayout.Controls.Add(Me.lblCloudType1, 6, 12)
        Me.pnlLayout.Controls.Add(Me.lblCloudFt1, 8, 12)
        Me.pnlLayout.Controls.Add(Me.Label29, 5, 13)
        Me.pnlLayout.Controls.Add(Me.lblCloudType2, 6, 13)
        Me.pnlLayout.Controls.Add(Me.lblCloudFt2, 8, 13)
        Me.pnlLayout.Controls.Add(Me.lbl98, 9, 12)
        Me.pnlLayout.Controls.Add(Me.label99, 9, 13)
        Me.pnlLayout.Controls.Add(Me.Label34, 9, 14)
        Me.pnlLayout.Controls.Add(Me.Label35, 5, 14)
        Me.pnlLayout.Controls.Add(Me.lblCloudType3, 6, 14)
        Me.pnlLayout.Controls.Add(Me.lblCloudFt3, 8, 14)
        Me.pnlLayout.Controls.Add(Me.lblDensity, 8, 9)
        Me.pnlLayout.Controls.Add(Me.lblEtiDensity, 6, 9)
        Me.pnlLayout.Controls.Add(Me.Label25, 9, 9)
        Me.pnlLayout.Controls.Add(Me.Label9, 6, 3)
        Me.pnlLayout.Controls.Add(Me.picDisplay2, 10, 1)
        Me.pnlLayout.Controls.Add(Me.lblEtiWX, 0, 15)
        Me.pnlLayout.Controls.Add(Me.lblPhenoms, 1, 15)
        Me.pnlLayout.Controls.Add(Me.lblRVRetiLeft, 0, 14)
        Me.pnlLayout.Controls.Add(Me.lblRVRLeft, 1, 14)
        Me.pnlLayout.Controls.Add(Me.Label39, 0, 13)
        Me.pnlLayout.Controls.Add(Me.lblQFEleft, 1, 13)
        Me.pnlLayout.Controls.Add(Me.lblQFEetiLeft, 2, 13)
        Me.pnlLayout.Controls.Add(Me.lblQFEleftIn, 3, 13)
        Me.pnlLayout.Controls.Add(Me.Label40, 4, 13)
        Me.pnlLayout.Controls.Add(Me.lblRVRetiRight, 10, 14)
        Me.pnlLayout.Controls.Add(Me.lblRVRright, 11, 14)
        Me.pnlLayout.Controls.Add(Me.lblQFEright, 11, 13)
        Me.pnlLayout.Controls.Add(Me.lblQFErightIn, 13, 13)
        Me.pnlLayout.Controls.Add(Me.lblQFEetiRight, 12, 13)
        Me.pnlLayout.Controls.Add(Me.lblRVRrightUnit, 14, 14)
        Me.pnlLayout.Controls.Add(Me.Label13, 14, 13)
        Me.pnlLayout.Controls.Add(Me.Label11, 10, 13)
        Me.pnlLayout.Controls.Add(Me.lblEtiRMK, 0, 16)
        Me.pnlLayout.Controls.Add(Me.lblEtiInfo, 0, 17)
        Me.pnlLayout.Controls.Add(Me.lblMetar, 0, 18)
        Me.pnlLayout.Controls.Add(Me.lblRVRleftUnit, 4, 14)
        Me.pnlLayout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.pnlLayout.Location = New System.Drawing.Point(175, 12)
        Me.pnlLayout.Name = "pnlLayout"
        Me.pnlLayout.RowCount = 20
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.pnlLayout.Size = New System.Drawing.Size(904, 490)
        Me.pnlLayout.TabIndex = 7
        '
        'lblOther
        '
        Me.lblOther.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOther.BackColor = System.Drawing.Color.Black
        Me.pnlLayout.SetColumnSpan(Me.lblOther, 14)
        Me.lblOther.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOther.ForeColor = System.Drawing.Color.Lime
        Me.lblOther.Location = New System.Drawing.Point(38, 342)
        Me.lblOther.Margin = New System.Windows.Forms.Padding(2)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(864, 16)
        Me.lblOther.TabIndex = 82
        Me.lblOther.Tag = "VALUE"
        Me.lblOther.Text = "?"
        Me.lblOther.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRMK
        '
        Me.lblRMK.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRMK.BackColor = System.Drawing.Color.Black
        Me.pnlLayout.SetColumnSpan(Me.lblRMK, 14)
        Me.lblRMK.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRMK.ForeColor = System.Drawing.Color.Lime
        Me.lblRMK.Location = New System.Drawing.Point(38, 322)
        Me.lblRMK.Margin = New System.Windows.Forms.Padding(2)
        Me.lblRMK.Name = "lblRMK"
        Me.lblRMK.Size = New System.Drawing.Size(864, 16)
        Me.lblRMK.TabIndex = 80
        Me.lblRMK.Tag = "VALUE"
        Me.lblRMK.Text = "?"
        Me.lblRMK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRwyElevR
        '
        Me.lblRwyElevR.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRwyElevR.BackColor = System.Drawing.Color.Transparent
        Me.lblRwyElevR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRwyElevR.ForeColor = System.Drawing.Color.White
        Me.lblRwyElevR.Location = New System.Drawing.Point(864, 0)
        Me.lblRwyElevR.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRwyElevR.Name = "lblRwyElevR"
        Me.lblRwyElevR.Size = New System.Drawing.Size(40, 20)
        Me.lblRwyElevR.TabIndex = 58
        Me.lblRwyElevR.Tag = "LABEL"
        Me.lblRwyElevR.Text = "elevation"
        Me.lblRwyElevR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTempC
        '
        Me.lblTempC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTempC.BackColor = System.Drawing.Color.Black
        Me.lblTempC.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempC.ForeColor = System.Drawing.Color.Lime
        Me.lblTempC.Location = New System.Drawing.Point(335, 122)
        Me.lblTempC.Margin = New System.Windows.Forms.Padding(2)
        Me.lblTempC.Name = "lblTempC"
        Me.lblTempC.Size = New System.Drawing.Size(86, 16)
        Me.lblTempC.TabIndex = 49
        Me.lblTempC.Tag = "VALUE"
        Me.lblTempC.Text = "29,82"
        Me.lblTempC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(297, 120)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 20)
        Me.Label3.TabIndex = 50
        Me.Label3.Tag = "LABEL"
        Me.Label3.Text = "°C"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picDisplay1
        '
        Me.picDisplay1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlLayout.SetColumnSpan(Me.picDisplay1, 5)
        Me.picDisplay1.Location = New System.Drawing.Point(3, 23)
        Me.picDisplay1.Name = "picDisplay1"
        Me.pnlLayout.SetRowSpan(Me.picDisplay1, 12)
        Me.picDisplay1.Size = New System.Drawing.Size(291, 234)
        Me.picDisplay1.TabIndex = 2
        Me.picDisplay1.TabStop = False
        '
        'lblTempF
        '
        Me.lblTempF.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTempF.BackColor = System.Drawing.Color.Black
        Me.lblTempF.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempF.ForeColor = System.Drawing.Color.Lime
        Me.lblTempF.Location = New System.Drawing.Point(479, 122)
        Me.lblTempF.Margin = New System.Windows.Forms.Padding(2)
        Me.lblTempF.Name = "lblTempF"
        Me.lblTempF.Size = New System.Drawing.Size(86, 16)
        Me.lblTempF.TabIndex = 52
        Me.lblTempF.Tag = "VALUE"
        Me.lblTempF.Text = "29,82"
        Me.lblTempF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRwyElevL
        '
        Me.lblRwyElevL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRwyElevL.BackColor = System.Drawing.Color.Transparent
        Me.lblRwyElevL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRwyElevL.ForeColor = System.Drawing.Color.White
        Me.lblRwyElevL.Location = New System.Drawing.Point(0, 0)
        Me.lblRwyElevL.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRwyElevL.Name = "lblRwyElevL"
        Me.lblRwyElevL.Size = New System.Drawing.Size(36, 20)
        Me.lblRwyElevL.TabIndex = 56
        Me.lblRwyElevL.Tag = "LABEL"
        Me.lblRwyElevL.Text = "elevation"
        Me.lblRwyElevL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(567, 120)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 20)
        Me.Label6.TabIndex = 51
        Me.Label6.Tag = "LABEL"
        Me.Label6.Text = "° F"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.pnlLayout.SetColumnSpan(Me.Label17, 2)
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(333, 80)
        Me.Label17.Margin = New System.Windows.Forms.Padding(0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(144, 20)
        Me.Label17.TabIndex = 58
        Me.Label17.Tag = "LABEL"
        Me.Label17.Text = "Transition Level"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTL
        '
        Me.lblTL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTL.BackColor = System.Drawing.Color.Black
        Me.lblTL.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTL.ForeColor = System.Drawing.Color.Lime
        Me.lblTL.Location = New System.Drawing.Point(479, 82)
        Me.lblTL.Margin = New System.Windows.Forms.Padding(2)
        Me.lblTL.Name = "lblTL"
        Me.lblTL.Size = New System.Drawing.Size(86, 16)
        Me.lblTL.TabIndex = 59
        Me.lblTL.Tag = "VALUE"
        Me.lblTL.Text = "2000"
        Me.lblTL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiVisibility
        '
        Me.lblEtiVisibility.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEtiVisibility.BackColor = System.Drawing.Color.Lime
        Me.pnlLayout.SetColumnSpan(Me.lblEtiVisibility, 2)
        Me.lblEtiVisibility.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiVisibility.ForeColor = System.Drawing.Color.Black
        Me.lblEtiVisibility.Location = New System.Drawing.Point(335, 202)
        Me.lblEtiVisibility.Margin = New System.Windows.Forms.Padding(2)
        Me.lblEtiVisibility.Name = "lblEtiVisibility"
        Me.lblEtiVisibility.Size = New System.Drawing.Size(140, 16)
        Me.lblEtiVisibility.TabIndex = 55
        Me.lblEtiVisibility.Tag = "BRIGHT"
        Me.lblEtiVisibility.Text = "Visibility"
        Me.lblEtiVisibility.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVIS
        '
        Me.lblVIS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVIS.BackColor = System.Drawing.Color.Black
        Me.lblVIS.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVIS.ForeColor = System.Drawing.Color.Lime
        Me.lblVIS.Location = New System.Drawing.Point(479, 202)
        Me.lblVIS.Margin = New System.Windows.Forms.Padding(2)
        Me.lblVIS.Name = "lblVIS"
        Me.lblVIS.Size = New System.Drawing.Size(86, 16)
        Me.lblVIS.TabIndex = 56
        Me.lblVIS.Tag = "VALUE"
        Me.lblVIS.Text = "2000"
        Me.lblVIS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblVISum
        '
        Me.lblVISum.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVISum.BackColor = System.Drawing.Color.Transparent
        Me.lblVISum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVISum.ForeColor = System.Drawing.Color.White
        Me.lblVISum.Location = New System.Drawing.Point(567, 200)
        Me.lblVISum.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVISum.Name = "lblVISum"
        Me.lblVISum.Size = New System.Drawing.Size(36, 20)
        Me.lblVISum.TabIndex = 57
        Me.lblVISum.Tag = "LABEL"
        Me.lblVISum.Text = "Mt"
        Me.lblVISum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDewpointC
        '
        Me.lblDewpointC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDewpointC.BackColor = System.Drawing.Color.Black
        Me.lblDewpointC.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDewpointC.ForeColor = System.Drawing.Color.Lime
        Me.lblDewpointC.Location = New System.Drawing.Point(335, 162)
        Me.lblDewpointC.Margin = New System.Windows.Forms.Padding(2)
        Me.lblDewpointC.Name = "lblDewpointC"
        Me.lblDewpointC.Size = New System.Drawing.Size(86, 16)
        Me.lblDewpointC.TabIndex = 61
        Me.lblDewpointC.Tag = "VALUE"
        Me.lblDewpointC.Text = "29,82"
        Me.lblDewpointC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(297, 160)
        Me.Label20.Margin = New System.Windows.Forms.Padding(0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(36, 20)
        Me.Label20.TabIndex = 62
        Me.Label20.Tag = "LABEL"
        Me.Label20.Text = "°C"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDewPointF
        '
        Me.lblDewPointF.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDewPointF.BackColor = System.Drawing.Color.Black
        Me.lblDewPointF.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDewPointF.ForeColor = System.Drawing.Color.Lime
        Me.lblDewPointF.Location = New System.Drawing.Point(479, 162)
        Me.lblDewPointF.Margin = New System.Windows.Forms.Padding(2)
        Me.lblDewPointF.Name = "lblDewPointF"
        Me.lblDewPointF.Size = New System.Drawing.Size(86, 16)
        Me.lblDewPointF.TabIndex = 64
        Me.lblDewPointF.Tag = "VALUE"
        Me.lblDewPointF.Text = "29,82"
        Me.lblDewPointF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiDewpoint
        '
        Me.lblEtiDewpoint.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEtiDewpoint.BackColor = System.Drawing.Color.Lime
        Me.lblEtiDewpoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiDewpoint.ForeColor = System.Drawing.Color.Black
        Me.lblEtiDewpoint.Location = New System.Drawing.Point(425, 162)
        Me.lblEtiDewpoint.Margin = New System.Windows.Forms.Padding(2)
        Me.lblEtiDewpoint.Name = "lblEtiDewpoint"
        Me.lblEtiDewpoint.Size = New System.Drawing.Size(50, 16)
        Me.lblEtiDewpoint.TabIndex = 60
        Me.lblEtiDewpoint.Tag = "BRIGHT"
        Me.lblEtiDewpoint.Text = "Dew°"
        Me.lblEtiDewpoint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(567, 160)
        Me.Label23.Margin = New System.Windows.Forms.Padding(0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(36, 20)
        Me.Label23.TabIndex = 63
        Me.Label23.Tag = "LABEL"
        Me.Label23.Text = "° F"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(567, 60)
        Me.Label24.Margin = New System.Windows.Forms.Padding(0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(36, 20)
        Me.Label24.TabIndex = 65
        Me.Label24.Tag = "LABEL"
        Me.Label24.Text = "ft."
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(297, 240)
        Me.Label26.Margin = New System.Windows.Forms.Padding(0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(36, 20)
        Me.Label26.TabIndex = 67
        Me.Label26.Tag = "LABEL"
        Me.Label26.Text = "Cloud"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCloudType1
        '
        Me.lblCloudType1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCloudType1.BackColor = System.Drawing.Color.Black
        Me.pnlLayout.SetColumnSpan(Me.lblCloudType1, 2)
        Me.lblCloudType1.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCloudType1.ForeColor = System.Drawing.Color.Lime
        Me.lblCloudType1.Location = New System.Drawing.Point(335, 242)
        Me.lblCloudType1.Margin = New System.Windows.Forms.Padding(2)
        Me.lblCloudType1.Name = "lblCloudType1"
        Me.lblCloudType1.Size = New System.Drawing.Size(140, 16)
        Me.lblCloudType1.TabIndex = 68
        Me.lblCloudType1.Tag = "VALUE"
        Me.lblCloudType1.Text = "29,82"
        Me.lblCloudType1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCloudFt1
        '
        Me.lblCloudFt1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCloudFt1.BackColor = System.Drawing.Color.Black
        Me.lblCloudFt1.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCloudFt1.ForeColor = System.Drawing.Color.Lime
        Me.lblCloudFt1.Location = New System.Drawing.Point(479, 242)
        Me.lblCloudFt1.Margin = New System.Windows.Forms.Padding(2)
        Me.lblCloudFt1.Name = "lblCloudFt1"
        Me.lblCloudFt1.Size = New System.Drawing.Size(86, 16)
        Me.lblCloudFt1.TabIndex = 69
        Me.lblCloudFt1.Tag = "VALUE"
        Me.lblCloudFt1.Text = "2000"
        Me.lblCloudFt1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(297, 260)
        Me.Label29.Margin = New System.Windows.Forms.Padding(0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(36, 20)
        Me.Label29.TabIndex = 70
        Me.Label29.Tag = "LABEL"
        Me.Label29.Text = "Cloud"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCloudType2
        '
        Me.lblCloudType2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCloudType2.BackColor = System.Drawing.Color.Black
        Me.pnlLayout.SetColumnSpan(Me.lblCloudType2, 2)
        Me.lblCloudType2.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCloudType2.ForeColor = System.Drawing.Color.Lime
        Me.lblCloudType2.Location = New System.Drawing.Point(335, 262)
        Me.lblCloudType2.Margin = New System.Windows.Forms.Padding(2)
        Me.lblCloudType2.Name = "lblCloudType2"
        Me.lblCloudType2.Size = New System.Drawing.Size(140, 16)
        Me.lblCloudType2.TabIndex = 71
        Me.lblCloudType2.Tag = "VALUE"
        Me.lblCloudType2.Text = "29,82"
        Me.lblCloudType2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCloudFt2
        '
        Me.lblCloudFt2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCloudFt2.BackColor = System.Drawing.Color.Black
        Me.lblCloudFt2.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCloudFt2.ForeColor = System.Drawing.Color.Lime
        Me.lblCloudFt2.Location = New System.Drawing.Point(479, 262)
        Me.lblCloudFt2.Margin = New System.Windows.Forms.Padding(2)
        Me.lblCloudFt2.Name = "lblCloudFt2"
        Me.lblCloudFt2.Size = New System.Drawing.Size(86, 16)
        Me.lblCloudFt2.TabIndex = 72
        Me.lblCloudFt2.Tag = "VALUE"
        Me.lblCloudFt2.Text = "2000"
        Me.lblCloudFt2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl98
        '
        Me.lbl98.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl98.BackColor = System.Drawing.Color.Transparent
        Me.lbl98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl98.ForeColor = System.Drawing.Color.White
        Me.lbl98.Location = New System.Drawing.Point(567, 240)
        Me.lbl98.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl98.Name = "lbl98"
        Me.lbl98.Size = New System.Drawing.Size(36, 20)
        Me.lbl98.TabIndex = 73
        Me.lbl98.Tag = "LABEL"
        Me.lbl98.Text = "ft."
        Me.lbl98.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'label99
        '
        Me.label99.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label99.BackColor = System.Drawing.Color.Transparent
        Me.label99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label99.ForeColor = System.Drawing.Color.White
        Me.label99.Location = New System.Drawing.Point(567, 260)
        Me.label99.Margin = New System.Windows.Forms.Padding(0)
        Me.label99.Name = "label99"
        Me.label99.Size = New System.Drawing.Size(36, 20)
        Me.label99.TabIndex = 74
        Me.label99.Tag = "LABEL"
        Me.label99.Text = "ft."
        Me.label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(567, 280)
        Me.Label34.Margin = New System.Windows.Forms.Padding(0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(36, 20)
        Me.Label34.TabIndex = 75
        Me.Label34.Tag = "LABEL"
        Me.Label34.Text = "ft."
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(297, 280)
        Me.Label35.Margin = New System.Windows.Forms.Padding(0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(36, 20)
        Me.Label35.TabIndex = 76
        Me.Label35.Tag = "LABEL"
        Me.Label35.Text = "Cloud"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCloudType3
        '
        Me.lblCloudType3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCloudType3.BackColor = System.Drawing.Color.Black
        Me.pnlLayout.SetColumnSpan(Me.lblCloudType3, 2)
        Me.lblCloudType3.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCloudType3.ForeColor = System.Drawing.Color.Lime
        Me.lblCloudType3.Location = New System.Drawing.Point(335, 282)
        Me.lblCloudType3.Margin = New System.Windows.Forms.Padding(2)
        Me.lblCloudType3.Name = "lblCloudType3"
        Me.lblCloudType3.Size = New System.Drawing.Size(140, 16)
        Me.lblCloudType3.TabIndex = 77
        Me.lblCloudType3.Tag = "VALUE"
        Me.lblCloudType3.Text = "29,82"
        Me.lblCloudType3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCloudFt3
        '
        Me.lblCloudFt3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCloudFt3.BackColor = System.Drawing.Color.Black
        Me.lblCloudFt3.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCloudFt3.ForeColor = System.Drawing.Color.Lime
        Me.lblCloudFt3.Location = New System.Drawing.Point(479, 282)
        Me.lblCloudFt3.Margin = New System.Windows.Forms.Padding(2)
        Me.lblCloudFt3.Name = "lblCloudFt3"
        Me.lblCloudFt3.Size = New System.Drawing.Size(86, 16)
        Me.lblCloudFt3.TabIndex = 78
        Me.lblCloudFt3.Tag = "VALUE"
        Me.lblCloudFt3.Text = "2000"
        Me.lblCloudFt3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDensity
        '
        Me.lblDensity.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDensity.BackColor = System.Drawing.Color.Black
        Me.lblDensity.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDensity.ForeColor = System.Drawing.Color.Lime
        Me.lblDensity.Location = New System.Drawing.Point(479, 182)
        Me.lblDensity.Margin = New System.Windows.Forms.Padding(2)
        Me.lblDensity.Name = "lblDensity"
        Me.lblDensity.Size = New System.Drawing.Size(86, 16)
        Me.lblDensity.TabIndex = 53
        Me.lblDensity.Tag = "VALUE"
        Me.lblDensity.Text = "2000"
        Me.lblDensity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(567, 180)
        Me.Label25.Margin = New System.Windows.Forms.Padding(0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(36, 20)
        Me.Label25.TabIndex = 66
        Me.Label25.Tag = "LABEL"
        Me.Label25.Text = "ft."
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.pnlLayout.SetColumnSpan(Me.Label9, 2)
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(333, 60)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(144, 20)
        Me.Label9.TabIndex = 54
        Me.Label9.Tag = "LABEL"
        Me.Label9.Text = "Transition Alt/Height"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picDisplay2
        '
        Me.picDisplay2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlLayout.SetColumnSpan(Me.picDisplay2, 5)
        Me.picDisplay2.Location = New System.Drawing.Point(606, 23)
        Me.picDisplay2.Name = "picDisplay2"
        Me.pnlLayout.SetRowSpan(Me.picDisplay2, 12)
        Me.picDisplay2.Size = New System.Drawing.Size(295, 234)
        Me.picDisplay2.TabIndex = 3
        Me.picDisplay2.TabStop = False
        '
        'lblEtiWX
        '
        Me.lblEtiWX.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEtiWX.BackColor = System.Drawing.Color.Transparent
        Me.lblEtiWX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiWX.ForeColor = System.Drawing.Color.White
        Me.lblEtiWX.Location = New System.Drawing.Point(0, 300)
        Me.lblEtiWX.Margin = New System.Windows.Forms.Padding(0)
        Me.lblEtiWX.Name = "lblEtiWX"
        Me.lblEtiWX.Size = New System.Drawing.Size(36, 20)
        Me.lblEtiWX.TabIndex = 77
        Me.lblEtiWX.Tag = "BRIGHT"
        Me.lblEtiWX.Text = "WX"
        Me.lblEtiWX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPhenoms
        '
        Me.lblPhenoms.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPhenoms.BackColor = System.Drawing.Color.Black
        Me.pnlLayout.SetColumnSpan(Me.lblPhenoms, 14)
        Me.lblPhenoms.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhenoms.ForeColor = System.Drawing.Color.Lime
        Me.lblPhenoms.Location = New System.Drawing.Point(38, 302)
        Me.lblPhenoms.Margin = New System.Windows.Forms.Padding(2)
        Me.lblPhenoms.Name = "lblPhenoms"
        Me.lblPhenoms.Size = New System.Drawing.Size(864, 16)
        Me.lblPhenoms.TabIndex = 54
        Me.lblPhenoms.Tag = "VALUE"
        Me.lblPhenoms.Text = "?"
        Me.lblPhenoms.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRVRetiLeft
        '
        Me.lblRVRetiLeft.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRVRetiLeft.BackColor = System.Drawing.Color.Lime
        Me.lblRVRetiLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRVRetiLeft.ForeColor = System.Drawing.Color.Black
        Me.lblRVRetiLeft.Location = New System.Drawing.Point(2, 282)
        Me.lblRVRetiLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.lblRVRetiLeft.Name = "lblRVRetiLeft"
        Me.lblRVRetiLeft.Size = New System.Drawing.Size(32, 16)
        Me.lblRVRetiLeft.TabIndex = 49
        Me.lblRVRetiLeft.Tag = "BRIGHT"
        Me.lblRVRetiLeft.Text = "RVR"
        Me.lblRVRetiLeft.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRVRLeft
        '
        Me.lblRVRLeft.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRVRLeft.BackColor = System.Drawing.Color.Black
        Me.pnlLayout.SetColumnSpan(Me.lblRVRLeft, 3)
        Me.lblRVRLeft.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRVRLeft.ForeColor = System.Drawing.Color.Lime
        Me.lblRVRLeft.Location = New System.Drawing.Point(38, 282)
        Me.lblRVRLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.lblRVRLeft.Name = "lblRVRLeft"
        Me.lblRVRLeft.Size = New System.Drawing.Size(221, 16)
        Me.lblRVRLeft.TabIndex = 50
        Me.lblRVRLeft.Tag = "VALUE"
        Me.lblRVRLeft.Text = "1004"
        Me.lblRVRLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label39
        '
        Me.Label39.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.White
        Me.Label39.Location = New System.Drawing.Point(0, 260)
        Me.Label39.Margin = New System.Windows.Forms.Padding(0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(36, 20)
        Me.Label39.TabIndex = 47
        Me.Label39.Tag = "LABEL"
        Me.Label39.Text = "hPa"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQFEleft
        '
        Me.lblQFEleft.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQFEleft.BackColor = System.Drawing.Color.Black
        Me.lblQFEleft.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQFEleft.ForeColor = System.Drawing.Color.Lime
        Me.lblQFEleft.Location = New System.Drawing.Point(38, 262)
        Me.lblQFEleft.Margin = New System.Windows.Forms.Padding(2)
        Me.lblQFEleft.Name = "lblQFEleft"
        Me.lblQFEleft.Size = New System.Drawing.Size(86, 16)
        Me.lblQFEleft.TabIndex = 46
        Me.lblQFEleft.Tag = "VALUE"
        Me.lblQFEleft.Text = "1004"
        Me.lblQFEleft.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQFEetiLeft
        '
        Me.lblQFEetiLeft.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQFEetiLeft.BackColor = System.Drawing.Color.Lime
        Me.lblQFEetiLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQFEetiLeft.ForeColor = System.Drawing.Color.Black
        Me.lblQFEetiLeft.Location = New System.Drawing.Point(128, 262)
        Me.lblQFEetiLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.lblQFEetiLeft.Name = "lblQFEetiLeft"
        Me.lblQFEetiLeft.Size = New System.Drawing.Size(41, 16)
        Me.lblQFEetiLeft.TabIndex = 52
        Me.lblQFEetiLeft.Tag = "BRIGHT"
        Me.lblQFEetiLeft.Text = "QFE"
        Me.lblQFEetiLeft.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblQFEleftIn
        '
        Me.lblQFEleftIn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQFEleftIn.BackColor = System.Drawing.Color.Black
        Me.lblQFEleftIn.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQFEleftIn.ForeColor = System.Drawing.Color.Lime
        Me.lblQFEleftIn.Location = New System.Drawing.Point(173, 262)
        Me.lblQFEleftIn.Margin = New System.Windows.Forms.Padding(2)
        Me.lblQFEleftIn.Name = "lblQFEleftIn"
        Me.lblQFEleftIn.Size = New System.Drawing.Size(86, 16)
        Me.lblQFEleftIn.TabIndex = 53
        Me.lblQFEleftIn.Tag = "VALUE"
        Me.lblQFEleftIn.Text = "1004"
        Me.lblQFEleftIn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.Location = New System.Drawing.Point(261, 260)
        Me.Label40.Margin = New System.Windows.Forms.Padding(0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(36, 20)
        Me.Label40.TabIndex = 48
        Me.Label40.Tag = "LABEL"
        Me.Label40.Text = "In/Hg"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRVRetiRight
        '
        Me.lblRVRetiRight.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRVRetiRight.BackColor = System.Drawing.Color.Lime
        Me.lblRVRetiRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRVRetiRight.ForeColor = System.Drawing.Color.Black
        Me.lblRVRetiRight.Location = New System.Drawing.Point(605, 282)
        Me.lblRVRetiRight.Margin = New System.Windows.Forms.Padding(2)
        Me.lblRVRetiRight.Name = "lblRVRetiRight"
        Me.lblRVRetiRight.Size = New System.Drawing.Size(32, 16)
        Me.lblRVRetiRight.TabIndex = 50
        Me.lblRVRetiRight.Tag = "BRIGHT"
        Me.lblRVRetiRight.Text = "RVR"
        Me.lblRVRetiRight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRVRright
        '
        Me.lblRVRright.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRVRright.BackColor = System.Drawing.Color.Black
        Me.pnlLayout.SetColumnSpan(Me.lblRVRright, 3)
        Me.lblRVRright.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRVRright.ForeColor = System.Drawing.Color.Lime
        Me.lblRVRright.Location = New System.Drawing.Point(641, 282)
        Me.lblRVRright.Margin = New System.Windows.Forms.Padding(2)
        Me.lblRVRright.Name = "lblRVRright"
        Me.lblRVRright.Size = New System.Drawing.Size(221, 16)
        Me.lblRVRright.TabIndex = 49
        Me.lblRVRright.Tag = "VALUE"
        Me.lblRVRright.Text = "1004"
        Me.lblRVRright.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblQFEright
        '
        Me.lblQFEright.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQFEright.BackColor = System.Drawing.Color.Black
        Me.lblQFEright.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQFEright.ForeColor = System.Drawing.Color.Lime
        Me.lblQFEright.Location = New System.Drawing.Point(641, 262)
        Me.lblQFEright.Margin = New System.Windows.Forms.Padding(2)
        Me.lblQFEright.Name = "lblQFEright"
        Me.lblQFEright.Size = New System.Drawing.Size(86, 16)
        Me.lblQFEright.TabIndex = 52
        Me.lblQFEright.Tag = "VALUE"
        Me.lblQFEright.Text = "1004"
        Me.lblQFEright.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQFErightIn
        '
        Me.lblQFErightIn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQFErightIn.BackColor = System.Drawing.Color.Black
        Me.lblQFErightIn.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQFErightIn.ForeColor = System.Drawing.Color.Lime
        Me.lblQFErightIn.Location = New System.Drawing.Point(776, 262)
        Me.lblQFErightIn.Margin = New System.Windows.Forms.Padding(2)
        Me.lblQFErightIn.Name = "lblQFErightIn"
        Me.lblQFErightIn.Size = New System.Drawing.Size(86, 16)
        Me.lblQFErightIn.TabIndex = 53
        Me.lblQFErightIn.Tag = "VALUE"
        Me.lblQFErightIn.Text = "29,82"
        Me.lblQFErightIn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblQFEetiRight
        '
        Me.lblQFEetiRight.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQFEetiRight.BackColor = System.Drawing.Color.Lime
        Me.lblQFEetiRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQFEetiRight.ForeColor = System.Drawing.Color.Black
        Me.lblQFEetiRight.Location = New System.Drawing.Point(731, 262)
        Me.lblQFEetiRight.Margin = New System.Windows.Forms.Padding(2)
        Me.lblQFEetiRight.Name = "lblQFEetiRight"
        Me.lblQFEetiRight.Size = New System.Drawing.Size(41, 16)
        Me.lblQFEetiRight.TabIndex = 54
        Me.lblQFEetiRight.Tag = "BRIGHT"
        Me.lblQFEetiRight.Text = "QFE"
        Me.lblQFEetiRight.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRVRrightUnit
        '
        Me.lblRVRrightUnit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRVRrightUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblRVRrightUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRVRrightUnit.ForeColor = System.Drawing.Color.White
        Me.lblRVRrightUnit.Location = New System.Drawing.Point(864, 280)
        Me.lblRVRrightUnit.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRVRrightUnit.Name = "lblRVRrightUnit"
        Me.lblRVRrightUnit.Size = New System.Drawing.Size(40, 20)
        Me.lblRVRrightUnit.TabIndex = 51
        Me.lblRVRrightUnit.Tag = "LABEL"
        Me.lblRVRrightUnit.Text = "Mt"
        Me.lblRVRrightUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(864, 260)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 20)
        Me.Label13.TabIndex = 56
        Me.Label13.Tag = "LABEL"
        Me.Label13.Text = "In/Hg"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(603, 260)
        Me.Label11.Margin = New System.Windows.Forms.Padding(0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 20)
        Me.Label11.TabIndex = 55
        Me.Label11.Tag = "LABEL"
        Me.Label11.Text = "hPa"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiRMK
        '
        Me.lblEtiRMK.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEtiRMK.BackColor = System.Drawing.Color.Transparent
        Me.lblEtiRMK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiRMK.ForeColor = System.Drawing.Color.White
        Me.lblEtiRMK.Location = New System.Drawing.Point(0, 320)
        Me.lblEtiRMK.Margin = New System.Windows.Forms.Padding(0)
        Me.lblEtiRMK.Name = "lblEtiRMK"
        Me.lblEtiRMK.Size = New System.Drawing.Size(36, 20)
        Me.lblEtiRMK.TabIndex = 79
        Me.lblEtiRMK.Tag = "BRIGHT"
        Me.lblEtiRMK.Text = "RMK"
        Me.lblEtiRMK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEtiInfo
        '
        Me.lblEtiInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEtiInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblEtiInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEtiInfo.ForeColor = System.Drawing.Color.White
        Me.lblEtiInfo.Location = New System.Drawing.Point(0, 340)
        Me.lblEtiInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblEtiInfo.Name = "lblEtiInfo"
        Me.lblEtiInfo.Size = New System.Drawing.Size(36, 20)
        Me.lblEtiInfo.TabIndex = 81
        Me.lblEtiInfo.Tag = "BRIGHT"
        Me.lblEtiInfo.Text = "Info"
        Me.lblEtiInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMetar
        '
        Me.lblMetar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMetar.BackColor = System.Drawing.Color.Black
        Me.pnlLayout.SetColumnSpan(Me.lblMetar, 15)
        Me.lblMetar.Font = New System.Drawing.Font("Digital-7 Mono", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMetar.ForeColor = System.Drawing.Color.Lime
        Me.lblMetar.Location = New System.Drawing.Point(2, 362)
        Me.lblMetar.Margin = New System.Windows.Forms.Padding(2)
        Me.lblMetar.Name = "lblMetar"
        Me.lblMetar.Size = New System.Drawing.Size(900, 16)
        Me.lblMetar.TabIndex = 83
        Me.lblMetar.Tag = "BRIGHT"
        Me.lblMetar.Text = "?"
        Me.lblMetar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRVRleftUnit
        '
        Me.lblRVRleftUnit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRVRleftUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblRVRleftUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRVRleftUnit.ForeColor = System.Drawing.Color.White
        Me.lblRVRleftUnit.Location = New System.Drawing.Point(261, 280)
        Me.lblRVRleftUnit.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRVRleftUnit.Name = "lblRVRleftUnit"
        Me.lblRVRleftUnit.Size = New System.Drawing.Size(36, 20)
        Me.lblRVRleftUnit.TabIndex = 51
        Me.lblRVRleftUnit.Tag = "LABEL"
        Me.lblRVRleftUnit.Text = "Mt"
        Me.lblRVRleftUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ora
        '
        Me.Ora.Text = ""
        '
        'Testo
        '
        Me.Testo.Text = ""
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = ""
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = ""
        '
        'lvwLines
        '
        Me.lvwLines.BackColor = System.Drawing.Color.White
        Me.lvwLines.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwLines.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lvwLines.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwLines.ForeColor = System.Drawing.Color.Black
        Me.lvwLines.FullRowSelect = True
        Me.lvwLines.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwLines.Location = New System.Drawing.Point(34, 122)
        Me.lvwLines.Margin = New System.Windows.Forms.Padding(0)
        Me.lvwLines.MultiSelect = False
        Me.lvwLines.Name = "lvwLines"
        Me.lvwLines.Size = New System.Drawing.Size(95, 188)
        Me.lvwLines.TabIndex = 10
        Me.lvwLines.UseCompatibleStateImageBehavior = False
        Me.lvwLines.View = System.Windows.Forms.View.Details
        '
        'frmAWOS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(1105, 533)
        Me.Controls.Add(Me.lvwLines)
        Me.Controls.Add(Me.pnlLayout)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmAWOS"
        Me.Text = "AWOS"
        Me.pnlLayout.ResumeLayout(False)
        CType(Me.picDisplay1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDisplay2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
