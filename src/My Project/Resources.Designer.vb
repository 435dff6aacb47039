Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("WindowsApplication1.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property zxpaper() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("zxpaper"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hxpaper() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("hxpaper"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property open() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("open"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
