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
                    resourceMan = New Global.System.Resources.ResourceManager("Main.Resources", GetType(Resources).Assembly)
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

        Friend ReadOnly Property [Calendario]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Calendario", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [DispositivoTeclado]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("DispositivoTeclado", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [_exit]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("_exit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [add]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [application_info32x321]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("application_info32x321", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [biostar]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("biostar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [calendar]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("calendar", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [calendar_disabled]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("calendar_disabled", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [calendar_disabled_2]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("calendar_disabled_2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [config32x32]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("config32x32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [degradado]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("degradado", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [degradadoSuperior1]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("degradadoSuperior1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [delete]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [delete_disabled]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("delete_disabled", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [device]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("device", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [device_disabled]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("device_disabled", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [edit]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [edit_disabled]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("edit_disabled", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [excel_disabled]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("excel_disabled", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [gestionarUsuarios]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("gestionarUsuarios", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [green_button]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("green_button", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [help]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [helpdesk]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("helpdesk", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [informe]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("informe", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [leftGreenArrow]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("leftGreenArrow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [logo2]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [logoaltevio]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logoaltevio", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [nuevoUsuario]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nuevoUsuario", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [nuevoUsuario_disabled]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("nuevoUsuario_disabled", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [personal]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("personal", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [red_button]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("red_button", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [rightGreenArrow]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("rightGreenArrow", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [search]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("search", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [transferirUsuarios]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("transferirUsuarios", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [turnos]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("turnos", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [turnos_disabled]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("turnos_disabled", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [unlock]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("unlock", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property [update]() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("update", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
