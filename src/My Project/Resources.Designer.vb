Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>Strongly typed access to My Project/Resources.resx (the images are blank placeholders).</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("modTarjeta.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property add() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property borrar() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("borrar", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property buscar() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("buscar", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cancel() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cancel", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property cross() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("cross", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disk() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("disk", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property hr_despachada() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("hr_despachada", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property lock_open() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("lock_open", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property modif() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("modif", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property page_edit() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("page_edit", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property predeterminado() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("predeterminado", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property vacio() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("vacio", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ERROR_GUARDAR() As String
            Get
                Return ResourceManager.GetString("ERROR_GUARDAR", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
