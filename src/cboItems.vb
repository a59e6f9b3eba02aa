''' <summary>
''' Pairs a description with a string value, both set by the constructor and each readable or
''' replaceable through its own property.
''' </summary>
Public Class cboItems
    ''' <summary>
    ''' Both arguments are stored unchanged, so Nothing or empty strings pass straight through to
    ''' the properties.
    ''' </summary>
    Sub New(ByVal desc As String, ByVal value As String)
        StringDesc = desc
        ValueID = value
    End Sub
#Region "Properties"
    Private StringDesc As String
    Public Property Description() As String
        Get
            Return StringDesc
        End Get
        Set(ByVal sDesc As String)
            StringDesc = sDesc
        End Set
    End Property

    Private ValueID As String
    Public Property Value() As String
        Get
            Return ValueID
        End Get
        Set(ByVal sValue As String)
            ValueID = sValue
        End Set
    End Property
#End Region
End Class
