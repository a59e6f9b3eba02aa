Namespace My

    ''' <summary>
    ''' The program ends when its last form closes, since the display and the settings each hand
    ''' over to a new start form.
    ''' </summary>
    Partial Friend Class MyApplication
        Private frmFirst As Form

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        ''' <summary>
        ''' With arguments the display opens straight away; an unknown airport ends the program.
        ''' </summary>
        Protected Overrides Function OnStartup(ByVal eventArgs As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) As Boolean
            sApplicationName = "Virtual AWOS"
            Global.VirtualAWOS.VirtualAWOS.StartUp()
            If eventArgs.CommandLine.Count = 0 Then
                frmFirst = New frmStart
            Else
                frmFirst = frmStart.CommandLineAWOS(eventArgs.CommandLine)
                If frmFirst Is Nothing Then Return False
            End If
            Return MyBase.OnStartup(eventArgs)
        End Function

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = frmFirst
        End Sub
    End Class

End Namespace
