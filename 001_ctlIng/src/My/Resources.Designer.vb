Option Strict On
Option Explicit On

Namespace My.Resources

    'Strongly typed access to My/Resources.resx (written by hand as the Visual Studio resource
    'generator would; keep it in step with the .resx).
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ctlIng.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property btnOn() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btnOn", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property btnOver() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btnOver", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property btnSelected() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("btnSelected", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
