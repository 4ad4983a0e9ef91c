Namespace My.Resources

    'My.Resources: the lamp and switch images of Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("VCM100.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property 开关_合() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("开关_合"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 开关_断() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("开关_断"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Red_Light() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Red_Light"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Red_Ulight() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Red_Ulight"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Green_Light() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Green_Light"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Green_Ulight() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Green_Ulight"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Yellow_Light() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Yellow_Light"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Yellow_Ulight() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Yellow_Ulight"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LED_Light_G() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LED_Light_G"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LED_Ulight_G() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LED_Ulight_G"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
