Namespace My.Resources

    'Strongly typed access to the images in Resources.resx.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("CCEnhancer_2._0.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property CCleaner_Logo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CCleaner_Logo", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property clear() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("clear", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property donate() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("donate", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property findicon() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("findicon", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property launch() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("launch", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property proxynetwork() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("proxynetwork", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
