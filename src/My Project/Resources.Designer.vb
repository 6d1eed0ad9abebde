Namespace My.Resources

    ''' <summary>
    ''' The program's images, read from Resources.resx.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("ALLETO.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property blue_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blue_16"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property blue_16_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("blue_16_on"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property green_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("green_16"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property green_16_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("green_16_on"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property red_16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("red_16"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property red_16_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("red_16_on"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property yellow_16_on() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("yellow_16_on"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
