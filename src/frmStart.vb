''' <summary>
''' The start form: opens a display, the settings or ends the program.
''' </summary>
Public Class frmStart

    ''' <summary>
    ''' The lists are loaded on every open, so an import made in the settings is seen here.
    ''' </summary>
    Private Sub frmStart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = sApplicationName
        LoadAirports()
        LoadTATL()
    End Sub

    ''' <summary>
    ''' Returns a display for a known airport code, with Apt set to it, or Nothing.
    ''' </summary>
    Public Shared Function CreateAWOS(ByVal sICAO As String, ByVal nColumns As Integer) As frmAWOS
        If Not aryApts.ContainsKey(sICAO) Then Return Nothing
        Apt = aryApts.Item(sICAO)
        Dim frm As New frmAWOS
        frm.SelectedAirport = Apt.ICAO
        frm.AirportData = Apt.Data
        frm.AirportName = Apt.Name
        frm.ColumnsCount = nColumns
        Return frm
    End Function

    ''' <summary>
    ''' ICAO [/columns:N] [/theme:N] [/x:N] [/y:N] [/noborder] [/master | /client]. An unknown
    ''' airport gives Nothing.
    ''' </summary>
    Public Shared Function CommandLineAWOS(ByVal args As IList(Of String)) As frmAWOS
        LoadAirports()
        LoadTATL()
        Dim frm As frmAWOS = CreateAWOS(args(0).ToUpper, 3)
        If frm Is Nothing Then Return Nothing
        For Each sArg As String In args
            Dim ary() As String = sArg.ToLower.Split(":"c)
            Select Case ary(0)
                Case "/columns" : frm.ColumnsCount = Val(ary(1))
                Case "/theme" : frm.ForceTheme = Val(ary(1))
                Case "/x" : frm.ForceX = Val(ary(1))
                Case "/y" : frm.ForceY = Val(ary(1))
                Case "/noborder" : frm.ForceNoBorder = 1
                Case "/master" : frm.RunType = AWOSType.Master
                Case "/client" : frm.RunType = AWOSType.Client
            End Select
        Next
        Return frm
    End Function

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim frm As New frmRequestAirport
        frm.PrepareForm(iniConfig.ReadString("Settings", "LastApt", ""))
        If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim awos As frmAWOS = CreateAWOS(frm.txtName.Text, IIf(frm.opt1.Checked, 1, IIf(frm.opt2.Checked, 2, 3)))
        If awos Is Nothing Then Exit Sub
        awos.Show()
        Me.Dispose()
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        Dim frm As New frmGeneralSettings
        frm.Show()
        Me.Dispose()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
