' Stand-in for System.Data.SqlClient.SqlConnection (SQL Server's client), which has no server off
' Windows. It opens the local PostgreSQL database `cynolin` through Npgsql: Data Source is the host,
' user / pwd a PostgreSQL role, integrated security the account running the program (peer over the
' Unix socket), and Initial Catalog a schema of that database, set as search_path.
Imports System.Data.Common
Imports Npgsql

Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlConnection
        Inherits DbConnection

        ''' <summary>The PostgreSQL database whose schemas are the catalogs.</summary>
        Public Const BaseDatos As String = "cynolin"

        Friend ReadOnly Conexion As New NpgsqlConnection
        Private sCadena As String = ""
        Private sServidor As String = ""
        Private sCatalogo As String = ""

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return sCadena
            End Get
            Set(value As String)
                sCadena = If(value, "")
                Dim cs As New DbConnectionStringBuilder With {.ConnectionString = sCadena}
                sServidor = Valor(cs, "Data Source", "Server", "Address")
                sCatalogo = Valor(cs, "Initial Catalog", "Database")
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return sCatalogo
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return sServidor
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return Conexion.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return Conexion.State
            End Get
        End Property

        Public Overrides Sub Open()
            Dim cs As New DbConnectionStringBuilder With {.ConnectionString = sCadena}
            ' host[\instance][,port]; PostgreSQL serves one cluster per port, so the instance is not used.
            Dim sHost As String = sServidor
            Dim nPuerto As Integer = 5432
            If sHost.StartsWith("tcp:", StringComparison.OrdinalIgnoreCase) Then sHost = sHost.Substring(4)
            If sHost.Contains(",") Then
                nPuerto = CInt(sHost.Substring(sHost.IndexOf(",") + 1))
                sHost = sHost.Substring(0, sHost.IndexOf(","))
            End If
            If sHost.Contains("\") Then sHost = sHost.Substring(0, sHost.IndexOf("\"))
            If {".", "(local)", Environment.MachineName.ToLowerInvariant}.Contains(sHost.ToLowerInvariant) Then sHost = "localhost"

            Dim pg As New NpgsqlConnectionStringBuilder With {.Host = sHost, .Port = nPuerto, .Database = BaseDatos,
                .Timeout = 15, .Enlist = False}
            If sCatalogo <> "" Then pg.SearchPath = sCatalogo.ToLowerInvariant
            If {"sspi", "true", "yes"}.Contains(Valor(cs, "Integrated Security", "Trusted_Connection").ToLowerInvariant) Then
                pg.Username = Environment.UserName
                If {"localhost", "127.0.0.1", "::1"}.Contains(sHost.ToLowerInvariant) Then
                    pg.Host = "/var/run/postgresql"
                Else
                    pg.IntegratedSecurity = True
                End If
            Else
                pg.Username = Valor(cs, "User ID", "User", "UID")
                pg.Password = Valor(cs, "Password", "pwd")
            End If
            Conexion.ConnectionString = pg.ToString
            Try
                Conexion.Open()
            Catch ex As NpgsqlException When Not TypeOf ex Is PostgresException AndAlso ex.InnerException IsNot Nothing
                ' Server down or unknown host: the socket's own message says which.
                Throw New NpgsqlException(ex.Message & " " & sServidor & ": " & ex.InnerException.Message, ex)
            End Try
            If sCatalogo = "" Then Return
            ' A catalog that is not a schema fails like an unknown database does.
            Try
                Using cmd As New NpgsqlCommand("SELECT @c::regnamespace", Conexion)
                    cmd.Parameters.AddWithValue("c", pg.SearchPath)
                    cmd.ExecuteNonQuery()
                End Using
            Catch
                Conexion.Close()
                Throw
            End Try
        End Sub

        Public Overrides Sub Close()
            Conexion.Close()
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return Conexion.BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New SqlCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                Conexion.Dispose()
            Else
                ' An open connection the program dropped goes back to the pool when collected, as
                ' SQL Server's client reclaims it.
                Try
                    Conexion.Close()
                Catch
                End Try
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private Shared Function Valor(cs As DbConnectionStringBuilder, ParamArray claves() As String) As String
            For Each sClave As String In claves
                If cs.ContainsKey(sClave) Then Return CStr(cs(sClave)).Trim
            Next
            Return ""
        End Function

    End Class

End Namespace
