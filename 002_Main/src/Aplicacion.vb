''' <summary>
''' Holds process-wide session state: the signed-in role, the current help section and subsection,
''' and the session user name, each a plain field behind a pass-through property, plus the
''' application title, version and folder read from My.Application.Info. Values persist until
''' overwritten, and the setters do no checking.
''' </summary>
Module Aplicacion

#Region "Enumeraciones"
    ''' <summary>
    ''' Rol holds an Integer, so these numbers are what get stored and compared; an unset Rol is 0,
    ''' which matches no member.
    ''' </summary>
    Public Enum roles
        administrador = 1
        operador = 2
        gestor = 3
    End Enum

    ''' <summary>
    ''' Numbered from 0 in declared order, so an unset seccionAyuda of 0 reads as administracion,
    ''' and usuarios is 8.
    ''' </summary>
    Public Enum seccionesAyuda
        administracion
        baseDatos
        calendario
        controlPresencia
        correo
        dispositivos
        informes
        turnos
        usuarios
    End Enum

    ''' <summary>
    ''' Also numbered from 0 in declared order, so turnos_horasExtra is 9; inserting a member shifts
    ''' every later value.
    ''' </summary>
    Public Enum subSeccionesAyuda
        administracion_roles

        baseDatos_configuracion

        calendario_borrar
        calendario_edicion
        calendario_nuevo

        controlPresencia_

        correo_configuracion

        dispositivos_

        informes_nuevo

        turnos_horasExtra
        turnos_horas
        turnos_horquilla
        turnos_nuevo
        turnos_tramos

        usuario_nuevo
    End Enum
#End Region

    Private _rol As Integer
    Private _seccionAyuda As Integer
    Private _subSeccionAyuda As Integer
    Private _usuarioSesion As String

#Region "Constantes"

    Public ReadOnly Property APPName() As String
        Get
            Return My.Application.Info.Title
        End Get
    End Property

    Public ReadOnly Property APPVersion() As String
        Get
            Return My.Application.Info.Version.ToString()
        End Get
    End Property

    Public ReadOnly Property CarpetaEjecutable() As String
        Get
            Return My.Application.Info.DirectoryPath
        End Get
    End Property

#End Region

#Region "Propiedades"
    Public Property Rol() As Integer
        Get
            Return _rol
        End Get
        Set(ByVal value As Integer)
            _rol = value
        End Set
    End Property

    Public Property seccionAyuda() As Integer
        Get
            Return _seccionAyuda
        End Get
        Set(ByVal value As Integer)
            _seccionAyuda = value
        End Set
    End Property

    Public Property subSeccionAyuda() As Integer
        Get
            Return _subSeccionAyuda
        End Get
        Set(ByVal value As Integer)
            _subSeccionAyuda = value
        End Set
    End Property

    Public Property usuarioSesion() As String
        Get
            Return _usuarioSesion
        End Get
        Set(ByVal value As String)
            _usuarioSesion = value
        End Set
    End Property
#End Region
End Module
