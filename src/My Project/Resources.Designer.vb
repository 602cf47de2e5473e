Option Strict On
Option Explicit On

Namespace My.Resources

    'Classe de ressources fortement typée, lue dans My Project\Resources.resx.
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ImagesMixer.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property _stop() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_stop"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property gif_load() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gif_load"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property image_coul() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("image_coul"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ok() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ok"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property photo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("photo"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
