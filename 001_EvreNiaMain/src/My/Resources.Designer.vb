Option Strict On
Option Explicit On

Namespace My.Resources
    ''' <summary>The part's resources, from My/Resources.resx.</summary>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("EvreNiaMain.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property Close() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Close", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LogoEvrenia() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LogoEvrenia", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property key_yellow() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("key_yellow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property setting() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("setting", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
