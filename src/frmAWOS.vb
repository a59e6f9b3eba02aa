' Holds the state for one part of the frmAWOS form: display colours and fonts, airport and runway
' settings, public overrides for theme, position and border, a background-worker list, a timer,
' and mouse-drag coordinates. It also binds two native routines from Adacalc.dll, and the
' constructor builds the designer controls.
Imports System
Imports System.IO 'by others
Imports System.IO.StreamReader
Imports System.Net 'used to access the internet
Imports ENG.WMOCodes
Imports ENG.WMOCodes.Decoders
Imports System.Threading
Imports System.ComponentModel

Partial Public Class frmAWOS
    Dim c_Back As Color = Color.FromArgb(40, 40, 40)
    Dim c_Inactive As Color = Color.FromArgb(90, 90, 90)
    Dim c_ValuesBack As Color = Color.Black
    Dim c_ValuesFore As Color = Color.Lime
    Dim c_BrightBack As Color = Color.Lime
    Dim c_BrightFore As Color = Color.Black
    Dim c_LabelsBack As Color = Color.FromArgb(40, 40, 40)
    Dim c_LabelsFore As Color = Color.White
    Dim c_Gust As Color = Color.Yellow
    Dim c_Arrow As Color = Color.Lime

    Dim fValFont As Font
    Dim fLblFont As Font
    Dim fHighFont As Font
    Dim bStartInProgress As Boolean = True

    Dim infoIcon As NotifyIcon
    ''' <summary>
    ''' An array bound of 2 in Visual Basic gives three elements, indexes 0 to 2, and the same holds
    ''' for lblRwy and Rwy.
    ''' </summary>
    Dim dd(2) As DigitalDisplay
    Dim nAR As Single

    Dim sICAO As String
    ''' <summary>
    ''' Both elevations start at -9999 rather than 0, so an unset value differs from a field at sea
    ''' level.
    ''' </summary>
    Dim nRwy1ElevationFeet As Integer = -9999
    Dim nRwy2ElevationFeet As Integer = -9999
    Dim nMetarSource As Integer
    Dim sTheme As String = ""

    Dim lblApt As myPlusMinusButton
    Dim lblRwy(2) As myPlusMinusButton
    Dim chkBallon As Boolean


    Public Rwy(2) As String
    Public SelectedAirport As String = ""
    Public AirportData As String = ""
    Public AirportName As String = ""
    Public ColumnsCount As Integer = 3
    Public RunType As AWOSType = AWOSType.StandAlone

    Public ForceTheme As Integer = -1
    Public ForceX As Long = -9999
    Public ForceY As Long = -9999
    Public ForceNoBorder As Integer = 0

    Dim m_WorkerList As New List(Of BackgroundWorker)
    Dim sDownloadedContent As String = ""

    Dim nManagerDataSource As MetarDataSource
    Dim OnlineStatusURL As String

    Dim sLastMetar As String = ""

    ''' <summary>
    ''' WithEvents lets methods attach to this timer's events with Handles clauses, and the timer is
    ''' created with the form.
    ''' </summary>
    Friend WithEvents myTimer As New System.Windows.Forms.Timer

    Dim drag As Boolean
    Dim mousex As Integer
    Dim mousey As Integer

#Region "Dll import"

    ''' <summary>
    ''' The library is loaded on the first call, so a missing Adacalc.dll fails only when one of
    ''' these routines runs.
    ''' </summary>
    Public Declare Function Density_Altitude Lib "Adacalc.dll" (ByVal zAlt As Double, ByVal qnh As Double, ByVal temp As Double, ByVal dewPoint As Double) As Double

    ''' <summary>
    ''' The DLL writes sunrise, sunset and diffday back through the ByRef arguments.
    ''' </summary>
    Public Declare Sub Sunrise_Sunset Lib "Adacalc.dll" (ByVal lat As Double, ByVal lon As Double, ByVal day As Integer, ByVal month As Integer, ByVal year As Integer, ByRef sunrise As Integer, ByRef sunset As Integer, ByRef diffday As Integer)

#End Region

    ''' <summary>
    ''' Field initialisers above run before InitializeComponent, so the colours and defaults are set
    ''' before controls exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
