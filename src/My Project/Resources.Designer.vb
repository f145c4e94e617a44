Option Strict On
Option Explicit On

Namespace My.Resources

    ' 强类型资源类，用于查找图标和图片资源。
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("evnoRia.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property window16() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("window16", resourceCulture), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property MenuHead() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MenuHead", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_down", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property img_up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("img_up", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pngRef() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pngRef", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pngExcel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pngExcel", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pngPrint() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pngPrint", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pngOpt() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pngOpt", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pngExit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pngExit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pngEdit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pngEdit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pngAdd() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pngAdd", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pngDel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pngDel", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Tool001() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Tool001", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pngCopy16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pngCopy16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pngExcel16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pngExcel16", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
