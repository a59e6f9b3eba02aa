''' <summary>
''' Asks for an airport code and, when the options are shown, a layout of 1, 2 or 3 columns.
''' </summary>
Public Class frmRequestAirport

    Public Sub PrepareForm(ByVal sText As String)
        txtName.AutoCompleteCustomSource.AddRange(AirportList())
        txtName.Text = sText
    End Sub
End Class
