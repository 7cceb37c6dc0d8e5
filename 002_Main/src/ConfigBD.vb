' Keeps the database connection settings in the user settings: server path, the Biostar and
' CynoLin catalog names, the authentication mode and the credentials. Each setter writes to
' My.Settings, and the two read-only connection-string properties are built from these values each
' time they are read. Config's FechaUltimaImportacion calls myADO against the Biostar database.
Imports System.Data.SqlClient

Module ConfigBD

    ''' <summary>
    ''' The value order matters, because the setting stores the integer, so SQL is 0 and Windows is
    ''' 1.
    ''' </summary>
    Enum tipoAutenticacion
        SQL
        Windows
    End Enum

    Property BDConfig As Boolean
        Get
            Return My.Settings.BDConfig
        End Get
        Set(value As Boolean)
            My.Settings.BDConfig = value
        End Set
    End Property

    ReadOnly Property InstanciaDefault As String
        Get
            Return My.Settings.InstanciaDefault
        End Get
    End Property

    Property Autenticacion As tipoAutenticacion
        Get
            ' A stored integer outside 0 and 1 still casts without error. The connection-string
            ' properties then treat it like Windows, since they only test for SQL.
            Return CType(My.Settings.Autenticacion, tipoAutenticacion)
        End Get
        Set(value As tipoAutenticacion)
            My.Settings.Autenticacion = CInt(value)
        End Set
    End Property

    Property RutaBD As String
        Get
            Return My.Settings.RutaBD
        End Get
        Set(value As String)
            My.Settings.RutaBD = value
        End Set
    End Property

    ReadOnly Property BDDemo As Boolean
        Get
            ' This is a case-sensitive substring test on the CynoLin catalog name, so any catalog
            ' whose name contains CynoLin_Demo counts as the demo.
            Return (My.Settings.BDCynoLin.IndexOf("CynoLin_Demo") >= 0)
        End Get
    End Property

    Property BDBiostar As String
        Get
            Return My.Settings.BDBiostar
        End Get
        Set(value As String)
            My.Settings.BDBiostar = value
        End Set
    End Property

    Property BDCynoLin As String
        Get
            Return My.Settings.BDCynoLin
        End Get
        Set(value As String)
            My.Settings.BDCynoLin = value
        End Set
    End Property

    Property Usuario As String
        Get
            Return My.Settings.Usuario
        End Get
        Set(value As String)
            My.Settings.Usuario = value
        End Set
    End Property

    Property Password As String
        Get
            Return My.Settings.Password
        End Get
        Set(value As String)
            My.Settings.Password = value
        End Set
    End Property

    ReadOnly Property StringConexionBDBiostar As String
        Get
            ' In SQL mode, Usuario and Password are passed as the user and pwd keys. Any other
            ' mode omits them and uses integrated security with the current Windows account.
            If Autenticacion = tipoAutenticacion.SQL Then
                Return "Data Source=" & RutaBD & ";Initial Catalog=" & BDBiostar & ";user=" & Usuario & ";pwd=" & Password
            Else
                Return "Data Source=" & RutaBD & ";Initial Catalog=" & BDBiostar & ";integrated security=SSPI"
            End If
        End Get
    End Property

    ReadOnly Property StringConexionBDCynoLin As String
        Get
            ' This is the same rule as StringConexionBDBiostar. Only the catalog differs.
            If Autenticacion = tipoAutenticacion.SQL Then
                Return "Data Source=" & RutaBD & ";Initial Catalog=" & BDCynoLin & ";user=" & Usuario & ";pwd=" & Password
            Else
                Return "Data Source=" & RutaBD & ";Initial Catalog=" & BDCynoLin & ";integrated security=SSPI"
            End If
        End Get
    End Property

End Module
