Namespace My.Resources

    ''' <summary>
    ''' The project's images, read from Resources.resx.
    ''' </summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("VirtualAWOS.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property blue_close() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blue_close"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blue_iconize() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blue_iconize"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blue_maximize() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blue_maximize"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property toggleOFF() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("toggleOFF"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property toggleON() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("toggleON"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module

End Namespace
