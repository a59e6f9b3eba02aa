<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGeneralSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGeneralSettings))
        Me.pnlappbar = New System.Windows.Forms.Panel()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnDeleteCancel = New System.Windows.Forms.Button()
        Me.btnDeleteConfirm = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnNo = New System.Windows.Forms.Button()
        Me.btnYes = New System.Windows.Forms.Button()
        Me.lblInfoHover = New System.Windows.Forms.Label()
        Me.lblInfoOp = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlNetwork = New System.Windows.Forms.Panel()
        Me.nrReloadNOAA = New System.Windows.Forms.NumericUpDown()
        Me.txtNOAA = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnAppData = New System.Windows.Forms.Button()
        Me.btnImportAirports = New System.Windows.Forms.Button()
        Me.btnCustom = New System.Windows.Forms.Button()
        Me.chkBallon = New System.Windows.Forms.CheckBox()
        Me.cboTheme = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboSource = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nrReloadOTHER = New System.Windows.Forms.NumericUpDown()
        Me.nrReloadLinkVATSIM = New System.Windows.Forms.NumericUpDown()
        Me.nrReloadVATSIM = New System.Windows.Forms.NumericUpDown()
        Me.nrReloadLinkIVAO = New System.Windows.Forms.NumericUpDown()
        Me.txtOTHER = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtVATSIMdirect = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtVATSIM = New System.Windows.Forms.TextBox()
        Me.txtIVAOdirect = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNetworkError = New System.Windows.Forms.Label()
        Me.nrReloadIVAO = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIVAO = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dlgFont = New System.Windows.Forms.FontDialog()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.btnCtrlMinimize = New myControlButton()
        Me.btnCtrlMaximize = New myControlButton()
        Me.btnCtrlClose = New myControlButton()
        Me.pnlappbar.SuspendLayout()
        Me.pnlNetwork.SuspendLayout()
        CType(Me.nrReloadNOAA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrReloadOTHER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrReloadLinkVATSIM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrReloadVATSIM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrReloadLinkIVAO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrReloadIVAO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlappbar
        '
        Me.pnlappbar.BackColor = System.Drawing.Color.Black
        Me.pnlappbar.Controls.Add(Me.btnNext)
        Me.pnlappbar.Controls.Add(Me.btnDeleteCancel)
        Me.pnlappbar.Controls.Add(Me.btnDeleteConfirm)
        Me.pnlappbar.Controls.Add(Me.btnBack)
        Me.pnlappbar.Controls.Add(Me.btnNo)
        Me.pnlappbar.Controls.Add(Me.btnYes)
        Me.pnlappbar.Controls.Add(Me.lblInfoHover)
        Me.pnlappbar.Controls.Add(Me.lblInfoOp)
        Me.pnlappbar.Controls.Add(Me.btnSave)
        Me.pnlappbar.Location = New System.Drawing.Point(12, 524)
        Me.pnlappbar.Name = "pnlappbar"
        Me.pnlappbar.Size = New System.Drawing.Size(814, 75)
        Me.pnlappbar.TabIndex = 1
        '
        'btnNext
        '
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.White
        Me.btnNext.Location = New System.Drawing.Point(328, 19)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(120, 45)
        Me.btnNext.TabIndex = 11
        Me.btnNext.Tag = "Return to previous window"
        Me.btnNext.Text = "Next >"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnDeleteCancel
        '
        Me.btnDeleteCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteCancel.ForeColor = System.Drawing.Color.White
        Me.btnDeleteCancel.Location = New System.Drawing.Point(228, 25)
        Me.btnDeleteCancel.Name = "btnDeleteCancel"
        Me.btnDeleteCancel.Size = New System.Drawing.Size(120, 45)
        Me.btnDeleteCancel.TabIndex = 10
        Me.btnDeleteCancel.Tag = "Do not delete the selected Session"
        Me.btnDeleteCancel.Text = "No"
        Me.btnDeleteCancel.UseVisualStyleBackColor = True
        '
        'btnDeleteConfirm
        '
        Me.btnDeleteConfirm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteConfirm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteConfirm.ForeColor = System.Drawing.Color.White
        Me.btnDeleteConfirm.Location = New System.Drawing.Point(177, 15)
        Me.btnDeleteConfirm.Name = "btnDeleteConfirm"
        Me.btnDeleteConfirm.Size = New System.Drawing.Size(120, 45)
        Me.btnDeleteConfirm.TabIndex = 9
        Me.btnDeleteConfirm.Tag = "Delete the selected Session"
        Me.btnDeleteConfirm.Text = "Delete"
        Me.btnDeleteConfirm.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.White
        Me.btnBack.Location = New System.Drawing.Point(429, 12)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(120, 45)
        Me.btnBack.TabIndex = 7
        Me.btnBack.Tag = "Return to previous window"
        Me.btnBack.Text = "< Back"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnNo
        '
        Me.btnNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNo.ForeColor = System.Drawing.Color.White
        Me.btnNo.Location = New System.Drawing.Point(511, 12)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(120, 45)
        Me.btnNo.TabIndex = 5
        Me.btnNo.Tag = "Do not close application"
        Me.btnNo.Text = "No"
        Me.btnNo.UseVisualStyleBackColor = True
        '
        'btnYes
        '
        Me.btnYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnYes.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnYes.ForeColor = System.Drawing.Color.White
        Me.btnYes.Location = New System.Drawing.Point(354, 12)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.Size = New System.Drawing.Size(120, 45)
        Me.btnYes.TabIndex = 4
        Me.btnYes.Tag = "Save Layout"
        Me.btnYes.Text = "Yes"
        Me.btnYes.UseVisualStyleBackColor = True
        '
        'lblInfoHover
        '
        Me.lblInfoHover.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoHover.ForeColor = System.Drawing.Color.White
        Me.lblInfoHover.Location = New System.Drawing.Point(16, 45)
        Me.lblInfoHover.Name = "lblInfoHover"
        Me.lblInfoHover.Size = New System.Drawing.Size(99, 25)
        Me.lblInfoHover.TabIndex = 2
        Me.lblInfoHover.Text = "label Info Hover button"
        Me.lblInfoHover.Visible = False
        '
        'lblInfoOp
        '
        Me.lblInfoOp.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoOp.ForeColor = System.Drawing.Color.White
        Me.lblInfoOp.Location = New System.Drawing.Point(16, 25)
        Me.lblInfoOp.Name = "lblInfoOp"
        Me.lblInfoOp.Size = New System.Drawing.Size(99, 25)
        Me.lblInfoOp.TabIndex = 8
        Me.lblInfoOp.Text = "label Info Operation"
        Me.lblInfoOp.Visible = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.ForestGreen
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.Location = New System.Drawing.Point(648, 10)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(120, 45)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Tag = "Save Settings"
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Lime
        Me.lblTitle.Location = New System.Drawing.Point(5, 1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(495, 37)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "General Settings"
        '
        'pnlNetwork
        '
        Me.pnlNetwork.Controls.Add(Me.nrReloadNOAA)
        Me.pnlNetwork.Controls.Add(Me.txtNOAA)
        Me.pnlNetwork.Controls.Add(Me.Label7)
        Me.pnlNetwork.Controls.Add(Me.btnAppData)
        Me.pnlNetwork.Controls.Add(Me.btnImportAirports)
        Me.pnlNetwork.Controls.Add(Me.btnCustom)
        Me.pnlNetwork.Controls.Add(Me.chkBallon)
        Me.pnlNetwork.Controls.Add(Me.cboTheme)
        Me.pnlNetwork.Controls.Add(Me.Label5)
        Me.pnlNetwork.Controls.Add(Me.cboSource)
        Me.pnlNetwork.Controls.Add(Me.Label18)
        Me.pnlNetwork.Controls.Add(Me.Label14)
        Me.pnlNetwork.Controls.Add(Me.Label13)
        Me.pnlNetwork.Controls.Add(Me.nrReloadOTHER)
        Me.pnlNetwork.Controls.Add(Me.nrReloadLinkVATSIM)
        Me.pnlNetwork.Controls.Add(Me.nrReloadVATSIM)
        Me.pnlNetwork.Controls.Add(Me.nrReloadLinkIVAO)
        Me.pnlNetwork.Controls.Add(Me.txtOTHER)
        Me.pnlNetwork.Controls.Add(Me.Label12)
        Me.pnlNetwork.Controls.Add(Me.Label3)
        Me.pnlNetwork.Controls.Add(Me.txtVATSIMdirect)
        Me.pnlNetwork.Controls.Add(Me.Label6)
        Me.pnlNetwork.Controls.Add(Me.txtVATSIM)
        Me.pnlNetwork.Controls.Add(Me.txtIVAOdirect)
        Me.pnlNetwork.Controls.Add(Me.Label2)
        Me.pnlNetwork.Controls.Add(Me.lblNetworkError)
        Me.pnlNetwork.Controls.Add(Me.nrReloadIVAO)
        Me.pnlNetwork.Controls.Add(Me.Label4)
        Me.pnlNetwork.Controls.Add(Me.txtIVAO)
        Me.pnlNetwork.Controls.Add(Me.Label1)
        Me.pnlNetwork.Location = New System.Drawing.Point(6, 41)
        Me.pnlNetwork.Name = "pnlNetwork"
        Me.pnlNetwork.Size = New System.Drawing.Size(782, 477)
        Me.pnlNetwork.TabIndex = 13
        '
        'nrReloadNOAA
        '
        Me.nrReloadNOAA.BackColor = System.Drawing.Color.Lime
        Me.nrReloadNOAA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nrReloadNOAA.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nrReloadNOAA.ForeColor = System.Drawing.Color.Black
        Me.nrReloadNOAA.Location = New System.Drawing.Point(684, 210)
        Me.nrReloadNOAA.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.nrReloadNOAA.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nrReloadNOAA.Name = "nrReloadNOAA"
        Me.nrReloadNOAA.Size = New System.Drawing.Size(75, 29)
        Me.nrReloadNOAA.TabIndex = 9
        Me.nrReloadNOAA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nrReloadNOAA.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'txtNOAA
        '
        Me.txtNOAA.BackColor = System.Drawing.Color.Lime
        Me.txtNOAA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNOAA.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNOAA.ForeColor = System.Drawing.Color.Black
        Me.txtNOAA.Location = New System.Drawing.Point(195, 212)
        Me.txtNOAA.MaxLength = 250
        Me.txtNOAA.Name = "txtNOAA"
        Me.txtNOAA.Size = New System.Drawing.Size(480, 22)
        Me.txtNOAA.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Lime
        Me.Label7.Location = New System.Drawing.Point(80, 212)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 24)
        Me.Label7.TabIndex = 94
        Me.Label7.Text = "NOAA Link:"
        '
        'btnAppData
        '
        Me.btnAppData.BackColor = System.Drawing.Color.ForestGreen
        Me.btnAppData.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnAppData.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnAppData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAppData.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAppData.ForeColor = System.Drawing.Color.White
        Me.btnAppData.Location = New System.Drawing.Point(217, 415)
        Me.btnAppData.Name = "btnAppData"
        Me.btnAppData.Size = New System.Drawing.Size(196, 43)
        Me.btnAppData.TabIndex = 17
        Me.btnAppData.Tag = "Open Application Data Folder"
        Me.btnAppData.Text = "Open AppData Folder"
        Me.btnAppData.UseVisualStyleBackColor = False
        '
        'btnImportAirports
        '
        Me.btnImportAirports.BackColor = System.Drawing.Color.ForestGreen
        Me.btnImportAirports.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnImportAirports.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnImportAirports.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportAirports.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportAirports.ForeColor = System.Drawing.Color.White
        Me.btnImportAirports.Location = New System.Drawing.Point(15, 415)
        Me.btnImportAirports.Name = "btnImportAirports"
        Me.btnImportAirports.Size = New System.Drawing.Size(196, 43)
        Me.btnImportAirports.TabIndex = 16
        Me.btnImportAirports.Tag = "Import Airports from AIRAC Cycle"
        Me.btnImportAirports.Text = "Import Airports"
        Me.btnImportAirports.UseVisualStyleBackColor = False
        '
        'btnCustom
        '
        Me.btnCustom.BackColor = System.Drawing.Color.ForestGreen
        Me.btnCustom.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnCustom.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnCustom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCustom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCustom.ForeColor = System.Drawing.Color.White
        Me.btnCustom.Location = New System.Drawing.Point(455, 319)
        Me.btnCustom.Name = "btnCustom"
        Me.btnCustom.Size = New System.Drawing.Size(243, 32)
        Me.btnCustom.TabIndex = 14
        Me.btnCustom.Tag = "Customize colors and fonts"
        Me.btnCustom.Text = "Edit Colors && Fonts"
        Me.btnCustom.UseVisualStyleBackColor = False
        '
        'chkBallon
        '
        Me.chkBallon.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkBallon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.chkBallon.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkBallon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkBallon.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.chkBallon.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gray
        Me.chkBallon.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.chkBallon.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.chkBallon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkBallon.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBallon.ForeColor = System.Drawing.Color.Lime
        Me.chkBallon.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.chkBallon.Location = New System.Drawing.Point(27, 368)
        Me.chkBallon.Margin = New System.Windows.Forms.Padding(0)
        Me.chkBallon.Name = "chkBallon"
        Me.chkBallon.Size = New System.Drawing.Size(307, 33)
        Me.chkBallon.TabIndex = 15
        Me.chkBallon.Text = "Show Ballons"
        Me.chkBallon.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkBallon.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chkBallon.UseVisualStyleBackColor = False
        '
        'cboTheme
        '
        Me.cboTheme.BackColor = System.Drawing.Color.Lime
        Me.cboTheme.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTheme.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboTheme.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTheme.ForeColor = System.Drawing.Color.Black
        Me.cboTheme.FormattingEnabled = True
        Me.cboTheme.Location = New System.Drawing.Point(194, 319)
        Me.cboTheme.Name = "cboTheme"
        Me.cboTheme.Size = New System.Drawing.Size(252, 32)
        Me.cboTheme.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Lime
        Me.Label5.Location = New System.Drawing.Point(8, 319)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(181, 29)
        Me.Label5.TabIndex = 57
        Me.Label5.Text = "AWOS Theme:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboSource
        '
        Me.cboSource.BackColor = System.Drawing.Color.Lime
        Me.cboSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSource.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSource.ForeColor = System.Drawing.Color.Black
        Me.cboSource.FormattingEnabled = True
        Me.cboSource.Location = New System.Drawing.Point(194, 279)
        Me.cboSource.Name = "cboSource"
        Me.cboSource.Size = New System.Drawing.Size(252, 32)
        Me.cboSource.TabIndex = 12
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Lime
        Me.Label18.Location = New System.Drawing.Point(7, 279)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(181, 29)
        Me.Label18.TabIndex = 55
        Me.Label18.Text = "METAR Source:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Lime
        Me.Label14.Location = New System.Drawing.Point(6, 114)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 33)
        Me.Label14.TabIndex = 54
        Me.Label14.Text = "VATSIM"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Lime
        Me.Label13.Location = New System.Drawing.Point(9, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 33)
        Me.Label13.TabIndex = 53
        Me.Label13.Text = "IVAO"
        '
        'nrReloadOTHER
        '
        Me.nrReloadOTHER.BackColor = System.Drawing.Color.Lime
        Me.nrReloadOTHER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nrReloadOTHER.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nrReloadOTHER.ForeColor = System.Drawing.Color.Black
        Me.nrReloadOTHER.Location = New System.Drawing.Point(684, 241)
        Me.nrReloadOTHER.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.nrReloadOTHER.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nrReloadOTHER.Name = "nrReloadOTHER"
        Me.nrReloadOTHER.Size = New System.Drawing.Size(75, 29)
        Me.nrReloadOTHER.TabIndex = 11
        Me.nrReloadOTHER.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nrReloadOTHER.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nrReloadLinkVATSIM
        '
        Me.nrReloadLinkVATSIM.BackColor = System.Drawing.Color.Lime
        Me.nrReloadLinkVATSIM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nrReloadLinkVATSIM.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nrReloadLinkVATSIM.ForeColor = System.Drawing.Color.Black
        Me.nrReloadLinkVATSIM.Location = New System.Drawing.Point(684, 176)
        Me.nrReloadLinkVATSIM.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.nrReloadLinkVATSIM.Minimum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nrReloadLinkVATSIM.Name = "nrReloadLinkVATSIM"
        Me.nrReloadLinkVATSIM.Size = New System.Drawing.Size(75, 29)
        Me.nrReloadLinkVATSIM.TabIndex = 7
        Me.nrReloadLinkVATSIM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nrReloadLinkVATSIM.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'nrReloadVATSIM
        '
        Me.nrReloadVATSIM.BackColor = System.Drawing.Color.Lime
        Me.nrReloadVATSIM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nrReloadVATSIM.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nrReloadVATSIM.ForeColor = System.Drawing.Color.Black
        Me.nrReloadVATSIM.Location = New System.Drawing.Point(684, 145)
        Me.nrReloadVATSIM.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.nrReloadVATSIM.Minimum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nrReloadVATSIM.Name = "nrReloadVATSIM"
        Me.nrReloadVATSIM.Size = New System.Drawing.Size(75, 29)
        Me.nrReloadVATSIM.TabIndex = 5
        Me.nrReloadVATSIM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nrReloadVATSIM.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'nrReloadLinkIVAO
        '
        Me.nrReloadLinkIVAO.BackColor = System.Drawing.Color.Lime
        Me.nrReloadLinkIVAO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nrReloadLinkIVAO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nrReloadLinkIVAO.ForeColor = System.Drawing.Color.Black
        Me.nrReloadLinkIVAO.Location = New System.Drawing.Point(684, 81)
        Me.nrReloadLinkIVAO.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.nrReloadLinkIVAO.Minimum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nrReloadLinkIVAO.Name = "nrReloadLinkIVAO"
        Me.nrReloadLinkIVAO.Size = New System.Drawing.Size(75, 29)
        Me.nrReloadLinkIVAO.TabIndex = 3
        Me.nrReloadLinkIVAO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nrReloadLinkIVAO.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'txtOTHER
        '
        Me.txtOTHER.BackColor = System.Drawing.Color.Lime
        Me.txtOTHER.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtOTHER.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOTHER.ForeColor = System.Drawing.Color.Black
        Me.txtOTHER.Location = New System.Drawing.Point(195, 243)
        Me.txtOTHER.MaxLength = 250
        Me.txtOTHER.Name = "txtOTHER"
        Me.txtOTHER.Size = New System.Drawing.Size(480, 22)
        Me.txtOTHER.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Lime
        Me.Label12.Location = New System.Drawing.Point(29, 241)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(160, 24)
        Me.Label12.TabIndex = 36
        Me.Label12.Text = "OTHER File Path:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Lime
        Me.Label3.Location = New System.Drawing.Point(85, 178)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 24)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Direct URL:"
        '
        'txtVATSIMdirect
        '
        Me.txtVATSIMdirect.BackColor = System.Drawing.Color.Lime
        Me.txtVATSIMdirect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVATSIMdirect.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVATSIMdirect.ForeColor = System.Drawing.Color.Black
        Me.txtVATSIMdirect.Location = New System.Drawing.Point(195, 178)
        Me.txtVATSIMdirect.MaxLength = 250
        Me.txtVATSIMdirect.Name = "txtVATSIMdirect"
        Me.txtVATSIMdirect.Size = New System.Drawing.Size(480, 22)
        Me.txtVATSIMdirect.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Lime
        Me.Label6.Location = New System.Drawing.Point(60, 150)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(129, 24)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Status.txt URL:"
        '
        'txtVATSIM
        '
        Me.txtVATSIM.BackColor = System.Drawing.Color.Lime
        Me.txtVATSIM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVATSIM.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVATSIM.ForeColor = System.Drawing.Color.Black
        Me.txtVATSIM.Location = New System.Drawing.Point(195, 147)
        Me.txtVATSIM.MaxLength = 250
        Me.txtVATSIM.Name = "txtVATSIM"
        Me.txtVATSIM.Size = New System.Drawing.Size(480, 22)
        Me.txtVATSIM.TabIndex = 4
        '
        'txtIVAOdirect
        '
        Me.txtIVAOdirect.BackColor = System.Drawing.Color.Lime
        Me.txtIVAOdirect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtIVAOdirect.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIVAOdirect.ForeColor = System.Drawing.Color.Black
        Me.txtIVAOdirect.Location = New System.Drawing.Point(195, 83)
        Me.txtIVAOdirect.MaxLength = 250
        Me.txtIVAOdirect.Name = "txtIVAOdirect"
        Me.txtIVAOdirect.Size = New System.Drawing.Size(480, 22)
        Me.txtIVAOdirect.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Lime
        Me.Label2.Location = New System.Drawing.Point(84, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 24)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Direct URL:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNetworkError
        '
        Me.lblNetworkError.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblNetworkError.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetworkError.ForeColor = System.Drawing.Color.Red
        Me.lblNetworkError.Location = New System.Drawing.Point(0, 446)
        Me.lblNetworkError.Name = "lblNetworkError"
        Me.lblNetworkError.Size = New System.Drawing.Size(782, 31)
        Me.lblNetworkError.TabIndex = 25
        Me.lblNetworkError.Text = "alert"
        Me.lblNetworkError.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'nrReloadIVAO
        '
        Me.nrReloadIVAO.BackColor = System.Drawing.Color.Lime
        Me.nrReloadIVAO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nrReloadIVAO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nrReloadIVAO.ForeColor = System.Drawing.Color.Black
        Me.nrReloadIVAO.Location = New System.Drawing.Point(684, 50)
        Me.nrReloadIVAO.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.nrReloadIVAO.Minimum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nrReloadIVAO.Name = "nrReloadIVAO"
        Me.nrReloadIVAO.Size = New System.Drawing.Size(75, 29)
        Me.nrReloadIVAO.TabIndex = 1
        Me.nrReloadIVAO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nrReloadIVAO.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Lime
        Me.Label4.Location = New System.Drawing.Point(651, 9)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 37)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Reload Interval (seconds)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtIVAO
        '
        Me.txtIVAO.BackColor = System.Drawing.Color.Lime
        Me.txtIVAO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtIVAO.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIVAO.ForeColor = System.Drawing.Color.Black
        Me.txtIVAO.Location = New System.Drawing.Point(195, 52)
        Me.txtIVAO.MaxLength = 250
        Me.txtIVAO.Name = "txtIVAO"
        Me.txtIVAO.Size = New System.Drawing.Size(480, 22)
        Me.txtIVAO.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Lime
        Me.Label1.Location = New System.Drawing.Point(59, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 24)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Status.txt URL:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCtrlMinimize
        '
        Me.btnCtrlMinimize.BackColor = System.Drawing.SystemColors.Control
        Me.btnCtrlMinimize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCtrlMinimize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.btnCtrlMinimize.Image = My.Resources.Resources.blue_iconize
        Me.btnCtrlMinimize.Location = New System.Drawing.Point(678, 1)
        Me.btnCtrlMinimize.Name = "btnCtrlMinimize"
        Me.btnCtrlMinimize.Size = New System.Drawing.Size(26, 19)
        Me.btnCtrlMinimize.TabIndex = 21
        Me.btnCtrlMinimize.Text = "btnCtrlClose"
        Me.btnCtrlMinimize.UseVisualStyleBackColor = True
        '
        'btnCtrlMaximize
        '
        Me.btnCtrlMaximize.BackColor = System.Drawing.SystemColors.Control
        Me.btnCtrlMaximize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCtrlMaximize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.btnCtrlMaximize.Image = My.Resources.Resources.blue_maximize
        Me.btnCtrlMaximize.Location = New System.Drawing.Point(704, 1)
        Me.btnCtrlMaximize.Name = "btnCtrlMaximize"
        Me.btnCtrlMaximize.Size = New System.Drawing.Size(25, 19)
        Me.btnCtrlMaximize.TabIndex = 20
        Me.btnCtrlMaximize.Text = "btnCtrlClose"
        Me.btnCtrlMaximize.UseVisualStyleBackColor = True
        '
        'btnCtrlClose
        '
        Me.btnCtrlClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnCtrlClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCtrlClose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer))
        Me.btnCtrlClose.Image = My.Resources.Resources.blue_close
        Me.btnCtrlClose.Location = New System.Drawing.Point(729, 1)
        Me.btnCtrlClose.Name = "btnCtrlClose"
        Me.btnCtrlClose.Size = New System.Drawing.Size(42, 19)
        Me.btnCtrlClose.TabIndex = 19
        Me.btnCtrlClose.UseVisualStyleBackColor = True
        '
        'frmGeneralSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCtrlMinimize)
        Me.Controls.Add(Me.btnCtrlMaximize)
        Me.Controls.Add(Me.btnCtrlClose)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.pnlappbar)
        Me.Controls.Add(Me.pnlNetwork)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGeneralSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Virtual AWOS"
        Me.pnlappbar.ResumeLayout(False)
        Me.pnlNetwork.ResumeLayout(False)
        Me.pnlNetwork.PerformLayout()
        CType(Me.nrReloadNOAA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrReloadOTHER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrReloadLinkVATSIM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrReloadVATSIM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrReloadLinkIVAO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrReloadIVAO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlappbar As System.Windows.Forms.Panel
    Friend WithEvents btnNo As System.Windows.Forms.Button
    Friend WithEvents btnYes As System.Windows.Forms.Button
    Friend WithEvents lblInfoHover As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents lblInfoOp As System.Windows.Forms.Label
    Friend WithEvents btnDeleteCancel As System.Windows.Forms.Button
    Friend WithEvents btnDeleteConfirm As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents pnlNetwork As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtIVAO As System.Windows.Forms.TextBox
    Friend WithEvents nrReloadIVAO As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents lblNetworkError As System.Windows.Forms.Label
    Friend WithEvents dlgFont As System.Windows.Forms.FontDialog
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents txtIVAOdirect As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtOTHER As System.Windows.Forms.TextBox
    Friend WithEvents txtVATSIMdirect As System.Windows.Forms.TextBox
    Friend WithEvents txtVATSIM As System.Windows.Forms.TextBox
    Friend WithEvents btnCtrlMinimize As myControlButton
    Friend WithEvents btnCtrlMaximize As myControlButton
    Friend WithEvents btnCtrlClose As myControlButton
    Friend WithEvents nrReloadOTHER As System.Windows.Forms.NumericUpDown
    Friend WithEvents nrReloadLinkVATSIM As System.Windows.Forms.NumericUpDown
    Friend WithEvents nrReloadVATSIM As System.Windows.Forms.NumericUpDown
    Friend WithEvents nrReloadLinkIVAO As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboTheme As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboSource As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkBallon As System.Windows.Forms.CheckBox
    Friend WithEvents btnCustom As System.Windows.Forms.Button
    Friend WithEvents btnImportAirports As System.Windows.Forms.Button
    Friend WithEvents btnAppData As System.Windows.Forms.Button
    Friend WithEvents nrReloadNOAA As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtNOAA As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
