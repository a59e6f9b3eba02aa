' Helper routines for the form: a lazily created random generator that returns integers in a
' range, and a screen aspect-ratio calculation built on a recursive greatest-common-divisor.
Imports ENG.WMOCodes
Imports ENG.WMOCodes.Decoders
Imports System.Threading
Imports System.Net.Mail
Imports System.Net.Mime

Partial Public Class frmAWOS
    Inherits Form


#Region "Private Methods"


    Public Function RandomNumber(ByVal MaxNumber As Integer, Optional ByVal MinNumber As Integer = 0) As Integer
        'A Singleton implementation.
        'Initiates only one instance of rndNum, which is static and thread safe.
        Static rndNum As System.Random = Nothing

        Dim thisNum As Integer

        If IsNothing(rndNum) Then
            ' Created only on the first call, seeded from the clock.
            rndNum = New System.Random()
        End If

        ' Swapping lets callers pass the bounds in either order; Next excludes the upper bound, so
        ' RandomNumber(10) yields 0 to 9.
        If MinNumber > MaxNumber Then
            thisNum = MinNumber
            MinNumber = MaxNumber
            MaxNumber = thisNum
        End If

        Return rndNum.Next(MinNumber, MaxNumber)
    End Function


    Private Function GetAspectRatio() As Single


        Dim gcd As Integer = GetGreatestCommonDivisor(Screen.PrimaryScreen.Bounds.Height, Screen.PrimaryScreen.Bounds.Width)

        Debug.Print(String.Format("{0}:{1}", Screen.PrimaryScreen.Bounds.Height / gcd, Screen.PrimaryScreen.Bounds.Width / gcd))

        ' For a 1920x1080 screen the divisor is 120, giving 9:16, so the value is height over
        ' width, 0.5625.
        Return (Convert.ToSingle(Screen.PrimaryScreen.Bounds.Height / gcd) / (Screen.PrimaryScreen.Bounds.Width / gcd))

    End Function

    Private Shared Function GetGreatestCommonDivisor(ByVal a As Integer, ByVal b As Integer) As Integer
        ' Euclid's method: (1080,1920) steps through (1920,1080), (1080,840), (840,240),
        ' (240,120), (120,0) and returns 120.
        Return If(b = 0, a, GetGreatestCommonDivisor(b, a Mod b))
    End Function

#End Region

End Class
