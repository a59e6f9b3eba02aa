''' <summary>
''' A settings dialog for a custom colour scheme, in which each preview label both shows and holds
''' one chosen colour or font. On Load, LoadSettings fills the labels from the "CustomColors"
''' section of the application INI file, falling back to built-in defaults. The button handlers edit
''' label properties in place through the shared colour and font dialogs. On OK, SaveSettings reads
''' those same label properties back and writes them to the file. Cancelling never writes anything,
''' so the file only changes through OK.
''' </summary>
Public Class frmCustomColor

    ''' <summary>
    ''' The settings are saved before DialogResult is set, because setting it closes the modal form
    ''' and the caller may then read the file.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveSettings()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Writes every value from the live label properties, so whatever the labels show at this
    ''' moment is what gets persisted.
    ''' </summary>
    Private Sub SaveSettings()
        Dim objCfg As New Org.Mentalis.Files.IniReader("")
        objCfg.Filename = ApplicationConfigFilename

        objCfg.Section = "CustomColors"
        ' Colours are stored as signed ARGB integers; for example, opaque RGB(40,40,40) is
        ' 0xFF282828, which is written as -14145496.
        objCfg.Write("BackColor", lblBack.BackColor.ToArgb)
        objCfg.Write("Inactive", lblInactive.BackColor.ToArgb)
        objCfg.Write("Active", lblActive.BackColor.ToArgb)
        objCfg.Write("Gust", lblGust.BackColor.ToArgb)
        objCfg.Write("ValuesBackColor", lblVal.BackColor.ToArgb)
        objCfg.Write("ValuesForeColor", lblVal.ForeColor.ToArgb)
        ' These key strings must match the ones in LoadSettings character for character, or the
        ' saved value is never read back and the default is used instead.
        objCfg.Write("HiglightedBackColor", lblHigh.BackColor.ToArgb)
        objCfg.Write("HiglightedForeColor", lblHigh.ForeColor.ToArgb)
        objCfg.Write("LabelsBackColor", lblLbl.BackColor.ToArgb)
        objCfg.Write("LabelsForeColor", lblLbl.ForeColor.ToArgb)
        ' Fonts are stored as text produced by FontToString, and LoadSettings reverses this with
        ' StringToFont.
        objCfg.Write("ValuesFont", FontToString(lblVal.Font))
        objCfg.Write("LabelFont", FontToString(lblLbl.Font))
        objCfg.Write("HighLabelFont", FontToString(lblHigh.Font))

        objCfg = Nothing
    End Sub

    ''' <summary>
    ''' Each property is read with a default, so a missing file or key still yields a complete
    ''' scheme.
    ''' </summary>
    Private Sub LoadSettings(Optional ByVal bCopyFrom As Boolean = False)
        ' With errors resumed, a read or conversion that throws skips only that assignment, and
        ' the label keeps its designer value.
        On Error Resume Next
        Dim objCfg As New Org.Mentalis.Files.IniReader("")
        objCfg.Filename = ApplicationConfigFilename

        ' The default is given as an ARGB integer and turned back by Color.FromArgb, so a missing
        ' key round-trips to exactly RGB(40,40,40).
        lblBack.BackColor = Color.FromArgb(objCfg.ReadInteger("CustomColors", "BackColor", Color.FromArgb(40, 40, 40).ToArgb))
        lblInactive.BackColor = Color.FromArgb(objCfg.ReadInteger("CustomColors", "Inactive", Color.FromArgb(90, 90, 90).ToArgb))
        lblActive.BackColor = Color.FromArgb(objCfg.ReadInteger("CustomColors", "Active", Color.Lime.ToArgb))
        lblGust.BackColor = Color.FromArgb(objCfg.ReadInteger("CustomColors", "Gust", Color.Red.ToArgb))
        lblVal.BackColor = Color.FromArgb(objCfg.ReadInteger("CustomColors", "ValuesBackColor", Color.Black.ToArgb))
        lblVal.ForeColor = Color.FromArgb(objCfg.ReadInteger("CustomColors", "ValuesForeColor", Color.Lime.ToArgb))
        lblHigh.BackColor = Color.FromArgb(objCfg.ReadInteger("CustomColors", "HiglightedBackColor", Color.Lime.ToArgb))
        lblHigh.ForeColor = Color.FromArgb(objCfg.ReadInteger("CustomColors", "HiglightedForeColor", Color.Black.ToArgb))
        lblLbl.BackColor = Color.FromArgb(objCfg.ReadInteger("CustomColors", "LabelsBackColor", Color.FromArgb(40, 40, 40).ToArgb))
        lblLbl.ForeColor = Color.FromArgb(objCfg.ReadInteger("CustomColors", "LabelsForeColor", Color.White.ToArgb))

        On Error Resume Next
        ' Each default font is built and converted to a string first, so the stored value and the
        ' default both go through the same StringToFont path.
        lblVal.Font = StringToFont(objCfg.ReadString("CustomColors", "ValuesFont", FontToString(New Font("Digital-7 Mono", 10))))
        lblLbl.Font = StringToFont(objCfg.ReadString("CustomColors", "LabelFont", FontToString(New Font("Microsoft Sans Serif", 8))))
        lblHigh.Font = StringToFont(objCfg.ReadString("CustomColors", "HighLabelFont", FontToString(New Font("Microsoft Sans Serif", 8))))

        objCfg = Nothing

        ' ResizeLabel runs after all the fonts are assigned, so each preview label is adjusted to
        ' its final font.
        ResizeLabel(Me.lblVal)
        ResizeLabel(Me.lblHigh)
        ResizeLabel(Me.lblLbl)

    End Sub

    ''' <summary>
    ''' Every colour button follows the same pattern: it seeds the shared dlgColor with the current
    ''' colour and changes the label only on OK, so Cancel leaves it untouched.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        With lblBack
            dlgColor.Color = .BackColor
            If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                .BackColor = dlgColor.Color
            End If
        End With

    End Sub

    Private Sub btnValBg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValBg.Click
        With lblVal
            dlgColor.Color = .BackColor
            If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                .BackColor = dlgColor.Color
            End If
        End With
    End Sub

    Private Sub btnValFore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValFore.Click
        With lblVal
            dlgColor.Color = .ForeColor
            If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                .ForeColor = dlgColor.Color
            End If
        End With

    End Sub

    ''' <summary>
    ''' The font dialog is seeded with both the font and the fore colour, and OK applies both, so
    ''' this button can also change lblVal's text colour.
    ''' </summary>
    Private Sub btnValFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValFont.Click
        With lblVal
            FontDialog1.Font = .Font
            FontDialog1.Color = .ForeColor
            FontDialog1.ShowColor = True
            FontDialog1.ShowApply = True

            If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                .Font = FontDialog1.Font
                .ForeColor = FontDialog1.Color
                ' ResizeLabel runs only when the font actually changed on OK.
                ResizeLabel(Me.lblVal)
            End If
        End With
    End Sub

    Private Sub btnHighBg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHighBg.Click
        With lblHigh
            dlgColor.Color = .BackColor
            If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                .BackColor = dlgColor.Color
            End If
        End With
    End Sub

    Private Sub btnHighFore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHighFore.Click
        With lblHigh
            dlgColor.Color = .ForeColor
            If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                .ForeColor = dlgColor.Color
            End If
        End With

    End Sub

    ''' <summary>
    ''' This works the same way as the values font button but targets lblHigh, which SaveSettings
    ''' writes under the "HighLabelFont" key and the "HiglightedForeColor" key.
    ''' </summary>
    Private Sub btnHighFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHighFont.Click
        With lblHigh
            FontDialog1.Font = .Font
            FontDialog1.Color = .ForeColor
            FontDialog1.ShowColor = True
            FontDialog1.ShowApply = True
            If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                .Font = FontDialog1.Font
                .ForeColor = FontDialog1.Color
                ResizeLabel(Me.lblHigh)
            End If
        End With
    End Sub

    Private Sub btnLblBg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLblBg.Click
        With lblLbl
            dlgColor.Color = .BackColor
            If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                .BackColor = dlgColor.Color
            End If
        End With
    End Sub

    ''' <summary>
    ''' This also updates lblLbl's fore colour, the same value the btnLblFg handler edits.
    ''' </summary>
    Private Sub btnLblFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLblFont.Click
        With lblLbl
            FontDialog1.Font = .Font
            FontDialog1.Color = .ForeColor
            FontDialog1.ShowColor = True
            FontDialog1.ShowApply = True
            If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                .Font = FontDialog1.Font
                .ForeColor = FontDialog1.Color
                ResizeLabel(Me.lblLbl)
            End If
        End With

    End Sub

    Private Sub btnLblFg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLblFg.Click
        With lblLbl
            dlgColor.Color = .ForeColor
            If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                .ForeColor = dlgColor.Color
            End If
        End With

    End Sub

    ''' <summary>
    ''' This edits lblActive, whose colour is stored under the "Active" key.
    ''' </summary>
    Private Sub btnWind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWind.Click
        With lblActive
            dlgColor.Color = .BackColor
            If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                .BackColor = dlgColor.Color
            End If
        End With

    End Sub

    Private Sub btnGust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGust.Click
        With lblGust
            dlgColor.Color = .BackColor
            If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                .BackColor = dlgColor.Color
            End If
        End With

    End Sub

    Private Sub btnInactive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInactive.Click
        With lblInactive
            dlgColor.Color = .BackColor
            If dlgColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                .BackColor = dlgColor.Color
            End If
        End With
    End Sub


    ''' <summary>
    ''' The labels are loaded here, before the form is shown, so the dialogs opened from the buttons
    ''' always start from the saved or default values.
    ''' </summary>
    Private Sub frmCustomColor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadSettings(False)
    End Sub
End Class
