Namespace My.Resources

    ''' <summary>The program's images (blank placeholders), from My Project/Resources.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("JK_EPREL.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property TOWAR_PLUS() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TOWAR_PLUS", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property DOKUMENTY_ZASOBOW() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DOKUMENTY_ZASOBOW", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZWIN() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ZWIN", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ROZWIN() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ROZWIN", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LOGOWANIE() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LOGOWANIE", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZASOBY() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ZASOBY", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property IMPORTUJ_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("IMPORTUJ_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property KLODKA_ZIELONA_16x16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("KLODKA_ZIELONA_16x16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
