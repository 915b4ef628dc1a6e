Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property folder16_2() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("folder16_2"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property select16() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("select16"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo128() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo128"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tsslogo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tsslogo"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
