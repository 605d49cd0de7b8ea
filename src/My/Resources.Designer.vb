Namespace My.Resources

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Glyphx.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property about_icon() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("about_icon"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property glyphmap() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("glyphmap"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
