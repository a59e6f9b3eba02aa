<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomColor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomColor))
        Me.btnLblFg = New System.Windows.Forms.Button
        Me.lblVal = New System.Windows.Forms.Label
        Me.btnLblBg = New System.Windows.Forms.Button
        Me.Label38 = New System.Windows.Forms.Label
        Me.btnValFont = New System.Windows.Forms.Button
        Me.btnValFore = New System.Windows.Forms.Button
        Me.btnValBg = New System.Windows.Forms.Button
        Me.lblLbl = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnLblFont = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnBack = New System.Windows.Forms.Button
        Me.lblBack = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnHighFont = New System.Windows.Forms.Button
        Me.lblHigh = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnHighFore = New System.Windows.Forms.Button
        Me.btnHighBg = New System.Windows.Forms.Button
        Me.btnWind = New System.Windows.Forms.Button
        Me.lblActive = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnGust = New System.Windows.Forms.Button
        Me.lblGust = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.dlgColor = New System.Windows.Forms.ColorDialog
        Me.btnInactive = New System.Windows.Forms.Button
        Me.lblInactive = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnLblFg
        '
        Me.btnLblFg.BackColor = System.Drawing.Color.LimeGreen
        Me.btnLblFg.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnLblFg.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnLblFg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLblFg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLblFg.ForeColor = System.Drawing.Color.White
        Me.btnLblFg.Location = New System.Drawing.Point(455, 201)
        Me.btnLblFg.Name = "btnLblFg"
        Me.btnLblFg.Size = New System.Drawing.Size(94, 41)
        Me.btnLblFg.TabIndex = 66
        Me.btnLblFg.Text = "Change Foreground"
        Me.btnLblFg.UseVisualStyleBackColor = False
        '
        'lblVal
        '
        Me.lblVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVal.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVal.ForeColor = System.Drawing.Color.Lime
        Me.lblVal.Location = New System.Drawing.Point(201, 154)
        Me.lblVal.Name = "lblVal"
        Me.lblVal.Padding = New System.Windows.Forms.Padding(4)
        Me.lblVal.Size = New System.Drawing.Size(133, 41)
        Me.lblVal.TabIndex = 64
        Me.lblVal.Text = "Example"
        Me.lblVal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnLblBg
        '
        Me.btnLblBg.BackColor = System.Drawing.Color.LimeGreen
        Me.btnLblBg.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnLblBg.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnLblBg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLblBg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLblBg.ForeColor = System.Drawing.Color.White
        Me.btnLblBg.Location = New System.Drawing.Point(361, 201)
        Me.btnLblBg.Name = "btnLblBg"
        Me.btnLblBg.Size = New System.Drawing.Size(88, 41)
        Me.btnLblBg.TabIndex = 65
        Me.btnLblBg.Text = "Change Background"
        Me.btnLblBg.UseVisualStyleBackColor = False
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Lime
        Me.Label38.Location = New System.Drawing.Point(16, 159)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(168, 29)
        Me.Label38.TabIndex = 63
        Me.Label38.Text = "Data Values"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnValFont
        '
        Me.btnValFont.BackColor = System.Drawing.Color.LimeGreen
        Me.btnValFont.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnValFont.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnValFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValFont.ForeColor = System.Drawing.Color.White
        Me.btnValFont.Location = New System.Drawing.Point(555, 154)
        Me.btnValFont.Name = "btnValFont"
        Me.btnValFont.Size = New System.Drawing.Size(88, 41)
        Me.btnValFont.TabIndex = 67
        Me.btnValFont.Text = "Change Font"
        Me.btnValFont.UseVisualStyleBackColor = False
        '
        'btnValFore
        '
        Me.btnValFore.BackColor = System.Drawing.Color.LimeGreen
        Me.btnValFore.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnValFore.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnValFore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValFore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValFore.ForeColor = System.Drawing.Color.White
        Me.btnValFore.Location = New System.Drawing.Point(455, 154)
        Me.btnValFore.Name = "btnValFore"
        Me.btnValFore.Size = New System.Drawing.Size(94, 41)
        Me.btnValFore.TabIndex = 69
        Me.btnValFore.Text = "Change Foreground"
        Me.btnValFore.UseVisualStyleBackColor = False
        '
        'btnValBg
        '
        Me.btnValBg.BackColor = System.Drawing.Color.LimeGreen
        Me.btnValBg.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnValBg.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnValBg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnValBg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnValBg.ForeColor = System.Drawing.Color.White
        Me.btnValBg.Location = New System.Drawing.Point(361, 154)
        Me.btnValBg.Name = "btnValBg"
        Me.btnValBg.Size = New System.Drawing.Size(88, 41)
        Me.btnValBg.TabIndex = 68
        Me.btnValBg.Text = "Change Background"
        Me.btnValBg.UseVisualStyleBackColor = False
        '
        'lblLbl
        '
        Me.lblLbl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLbl.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLbl.ForeColor = System.Drawing.Color.Lime
        Me.lblLbl.Location = New System.Drawing.Point(201, 201)
        Me.lblLbl.Name = "lblLbl"
        Me.lblLbl.Padding = New System.Windows.Forms.Padding(4)
        Me.lblLbl.Size = New System.Drawing.Size(133, 41)
        Me.lblLbl.TabIndex = 71
        Me.lblLbl.Text = "Example"
        Me.lblLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Lime
        Me.Label2.Location = New System.Drawing.Point(27, 206)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 29)
        Me.Label2.TabIndex = 70
        Me.Label2.Text = "Data Labels"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLblFont
        '
        Me.btnLblFont.BackColor = System.Drawing.Color.LimeGreen
        Me.btnLblFont.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnLblFont.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnLblFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLblFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLblFont.ForeColor = System.Drawing.Color.White
        Me.btnLblFont.Location = New System.Drawing.Point(555, 201)
        Me.btnLblFont.Name = "btnLblFont"
        Me.btnLblFont.Size = New System.Drawing.Size(88, 41)
        Me.btnLblFont.TabIndex = 72
        Me.btnLblFont.Text = "Change Font"
        Me.btnLblFont.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Lime
        Me.Label3.Location = New System.Drawing.Point(27, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(294, 29)
        Me.Label3.TabIndex = 73
        Me.Label3.Text = "Customize Colors"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.LimeGreen
        Me.btnBack.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnBack.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.White
        Me.btnBack.Location = New System.Drawing.Point(361, 49)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(88, 41)
        Me.btnBack.TabIndex = 76
        Me.btnBack.Text = "Change Color"
        Me.btnBack.UseVisualStyleBackColor = False
        '
        'lblBack
        '
        Me.lblBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBack.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBack.ForeColor = System.Drawing.Color.Lime
        Me.lblBack.Location = New System.Drawing.Point(201, 49)
        Me.lblBack.Name = "lblBack"
        Me.lblBack.Padding = New System.Windows.Forms.Padding(4)
        Me.lblBack.Size = New System.Drawing.Size(133, 41)
        Me.lblBack.TabIndex = 75
        Me.lblBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Lime
        Me.Label5.Location = New System.Drawing.Point(27, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(168, 29)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "Background Color"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnHighFont
        '
        Me.btnHighFont.BackColor = System.Drawing.Color.LimeGreen
        Me.btnHighFont.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnHighFont.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnHighFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHighFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHighFont.ForeColor = System.Drawing.Color.White
        Me.btnHighFont.Location = New System.Drawing.Point(555, 248)
        Me.btnHighFont.Name = "btnHighFont"
        Me.btnHighFont.Size = New System.Drawing.Size(88, 41)
        Me.btnHighFont.TabIndex = 81
        Me.btnHighFont.Text = "Change Font"
        Me.btnHighFont.UseVisualStyleBackColor = False
        '
        'lblHigh
        '
        Me.lblHigh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHigh.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHigh.ForeColor = System.Drawing.Color.Lime
        Me.lblHigh.Location = New System.Drawing.Point(201, 248)
        Me.lblHigh.Name = "lblHigh"
        Me.lblHigh.Padding = New System.Windows.Forms.Padding(4)
        Me.lblHigh.Size = New System.Drawing.Size(133, 41)
        Me.lblHigh.TabIndex = 80
        Me.lblHigh.Text = "Example"
        Me.lblHigh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Lime
        Me.Label7.Location = New System.Drawing.Point(27, 253)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(168, 29)
        Me.Label7.TabIndex = 79
        Me.Label7.Text = "Highlighted Labels"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnHighFore
        '
        Me.btnHighFore.BackColor = System.Drawing.Color.LimeGreen
        Me.btnHighFore.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnHighFore.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnHighFore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHighFore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHighFore.ForeColor = System.Drawing.Color.White
        Me.btnHighFore.Location = New System.Drawing.Point(455, 248)
        Me.btnHighFore.Name = "btnHighFore"
        Me.btnHighFore.Size = New System.Drawing.Size(94, 41)
        Me.btnHighFore.TabIndex = 78
        Me.btnHighFore.Text = "Change Foreground"
        Me.btnHighFore.UseVisualStyleBackColor = False
        '
        'btnHighBg
        '
        Me.btnHighBg.BackColor = System.Drawing.Color.LimeGreen
        Me.btnHighBg.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnHighBg.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnHighBg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHighBg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHighBg.ForeColor = System.Drawing.Color.White
        Me.btnHighBg.Location = New System.Drawing.Point(361, 248)
        Me.btnHighBg.Name = "btnHighBg"
        Me.btnHighBg.Size = New System.Drawing.Size(88, 41)
        Me.btnHighBg.TabIndex = 77
        Me.btnHighBg.Text = "Change Background"
        Me.btnHighBg.UseVisualStyleBackColor = False
        '
        'btnWind
        '
        Me.btnWind.BackColor = System.Drawing.Color.LimeGreen
        Me.btnWind.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnWind.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnWind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWind.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWind.ForeColor = System.Drawing.Color.White
        Me.btnWind.Location = New System.Drawing.Point(361, 302)
        Me.btnWind.Name = "btnWind"
        Me.btnWind.Size = New System.Drawing.Size(88, 41)
        Me.btnWind.TabIndex = 84
        Me.btnWind.Text = "Change Color"
        Me.btnWind.UseVisualStyleBackColor = False
        '
        'lblActive
        '
        Me.lblActive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblActive.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActive.ForeColor = System.Drawing.Color.Lime
        Me.lblActive.Location = New System.Drawing.Point(201, 302)
        Me.lblActive.Name = "lblActive"
        Me.lblActive.Padding = New System.Windows.Forms.Padding(4)
        Me.lblActive.Size = New System.Drawing.Size(133, 41)
        Me.lblActive.TabIndex = 83
        Me.lblActive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Lime
        Me.Label9.Location = New System.Drawing.Point(12, 311)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(183, 29)
        Me.Label9.TabIndex = 82
        Me.Label9.Text = "Wind Direction color "
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnGust
        '
        Me.btnGust.BackColor = System.Drawing.Color.LimeGreen
        Me.btnGust.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnGust.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnGust.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGust.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGust.ForeColor = System.Drawing.Color.White
        Me.btnGust.Location = New System.Drawing.Point(361, 353)
        Me.btnGust.Name = "btnGust"
        Me.btnGust.Size = New System.Drawing.Size(88, 41)
        Me.btnGust.TabIndex = 87
        Me.btnGust.Text = "Change Color"
        Me.btnGust.UseVisualStyleBackColor = False
        '
        'lblGust
        '
        Me.lblGust.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGust.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGust.ForeColor = System.Drawing.Color.Lime
        Me.lblGust.Location = New System.Drawing.Point(201, 353)
        Me.lblGust.Name = "lblGust"
        Me.lblGust.Padding = New System.Windows.Forms.Padding(4)
        Me.lblGust.Size = New System.Drawing.Size(133, 41)
        Me.lblGust.TabIndex = 86
        Me.lblGust.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Lime
        Me.Label11.Location = New System.Drawing.Point(16, 362)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(179, 29)
        Me.Label11.TabIndex = 85
        Me.Label11.Text = "Wind Gust color "
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackColor = System.Drawing.Color.LimeGreen
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(699, 73)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 45)
        Me.btnCancel.TabIndex = 89
        Me.btnCancel.Tag = ""
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackColor = System.Drawing.Color.LimeGreen
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.FlatAppearance.BorderSize = 0
        Me.btnOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Location = New System.Drawing.Point(699, 22)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(100, 45)
        Me.btnOK.TabIndex = 88
        Me.btnOK.Tag = ""
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnInactive
        '
        Me.btnInactive.BackColor = System.Drawing.Color.LimeGreen
        Me.btnInactive.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnInactive.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lime
        Me.btnInactive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInactive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInactive.ForeColor = System.Drawing.Color.White
        Me.btnInactive.Location = New System.Drawing.Point(361, 101)
        Me.btnInactive.Name = "btnInactive"
        Me.btnInactive.Size = New System.Drawing.Size(88, 41)
        Me.btnInactive.TabIndex = 92
        Me.btnInactive.Text = "Change Color"
        Me.btnInactive.UseVisualStyleBackColor = False
        '
        'lblInactive
        '
        Me.lblInactive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInactive.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInactive.ForeColor = System.Drawing.Color.Lime
        Me.lblInactive.Location = New System.Drawing.Point(201, 101)
        Me.lblInactive.Name = "lblInactive"
        Me.lblInactive.Padding = New System.Windows.Forms.Padding(4)
        Me.lblInactive.Size = New System.Drawing.Size(133, 41)
        Me.lblInactive.TabIndex = 91
        Me.lblInactive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Lime
        Me.Label4.Location = New System.Drawing.Point(12, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(183, 29)
        Me.Label4.TabIndex = 90
        Me.Label4.Text = "Inactive Background"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmCustomColor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(811, 501)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnInactive)
        Me.Controls.Add(Me.lblInactive)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnGust)
        Me.Controls.Add(Me.lblGust)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnWind)
        Me.Controls.Add(Me.lblActive)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnHighFont)
        Me.Controls.Add(Me.lblHigh)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnHighFore)
        Me.Controls.Add(Me.btnHighBg)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.lblBack)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnLblFont)
        Me.Controls.Add(Me.lblLbl)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnValFore)
        Me.Controls.Add(Me.btnValBg)
        Me.Controls.Add(Me.btnValFont)
        Me.Controls.Add(Me.btnLblFg)
        Me.Controls.Add(Me.lblVal)
        Me.Controls.Add(Me.btnLblBg)
        Me.Controls.Add(Me.Label38)
        Me.ForeColor = System.Drawing.Color.Lime
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCustomColor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnLblFg As System.Windows.Forms.Button
    Friend WithEvents lblVal As System.Windows.Forms.Label
    Friend WithEvents btnLblBg As System.Windows.Forms.Button
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents btnValFont As System.Windows.Forms.Button
    Friend WithEvents btnValFore As System.Windows.Forms.Button
    Friend WithEvents btnValBg As System.Windows.Forms.Button
    Friend WithEvents lblLbl As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnLblFont As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents lblBack As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnHighFont As System.Windows.Forms.Button
    Friend WithEvents lblHigh As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnHighFore As System.Windows.Forms.Button
    Friend WithEvents btnHighBg As System.Windows.Forms.Button
    Friend WithEvents btnWind As System.Windows.Forms.Button
    Friend WithEvents lblActive As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnGust As System.Windows.Forms.Button
    Friend WithEvents lblGust As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents btnInactive As System.Windows.Forms.Button
    Friend WithEvents lblInactive As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
