'Les ressources de l'application (My.Resources): les images du menu.
Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("FreenauteSTART.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _2update_png() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_2update_png", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Logbtn() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Logbtn", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OpenLog() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OpenLog", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DeletLog() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DeletLog", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _2help_png() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_2help_png", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _2quit_png() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_2quit_png", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _2about_png() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_2about_png", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property freesoft() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("freesoft", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property _2contact_png() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_2contact_png", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
