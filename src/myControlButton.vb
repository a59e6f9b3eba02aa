''' <summary>
''' A title-bar button of the settings form (minimize, maximize, close).
''' </summary>
Public Class myControlButton
    Inherits Button
End Class
