' Stand-in for System.Data.SqlClient.SqlCommand, SqlParameter and SqlParameterCollection (SQL
' Server's client). A text command's T-SQL is turned into PostgreSQL (TSql.vb) and run through Npgsql
' on the connection's schema; a stored procedure is the PostgreSQL function of that name, called with
' named arguments.
Imports System.Data.Common
Imports Npgsql
Imports NpgsqlTypes

Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlCommand
        Inherits DbCommand

        Private oConexion As SqlConnection
        Private ReadOnly oParametros As New SqlParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(cmdText As String, connection As SqlConnection)
            CommandText = cmdText
            oConexion = connection
        End Sub

        Public Overrides Property CommandText As String
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both
        ''' <summary>
        ''' The transaction set here is kept but never handed to the PostgreSQL command, so the
        ''' command does not run inside it, unlike SqlClient, which runs the command in the given
        ''' transaction.
        ''' </summary>
        Protected Overrides Property DbTransaction As DbTransaction

        Public Shadows Property Connection As SqlConnection
            Get
                Return oConexion
            End Get
            Set(value As SqlConnection)
                oConexion = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return oConexion
            End Get
            Set(value As DbConnection)
                oConexion = CType(value, SqlConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As SqlParameterCollection
            Get
                Return oParametros
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return oParametros
            End Get
        End Property

        ''' <summary>
        ''' Does nothing in this stub, whereas SqlClient's Cancel tries to stop a command that is
        ''' running.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Does nothing here; SqlClient's Prepare makes a prepared statement on the server.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqlParameter
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using cmd As NpgsqlCommand = ComandoPg()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using cmd As NpgsqlCommand = ComandoPg()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ComandoPg().ExecuteReader(behavior)
        End Function

        ''' <summary>The PostgreSQL command that does this command's work.</summary>
        Private Function ComandoPg() As NpgsqlCommand
            If oConexion Is Nothing Then Throw New InvalidOperationException("Connection property has not been initialized.")
            If String.IsNullOrEmpty(CommandText) Then Throw New InvalidOperationException("CommandText property has not been initialized.")
            Dim cmd As New NpgsqlCommand With {.Connection = oConexion.Conexion, .CommandTimeout = CommandTimeout}
            For Each p As SqlParameter In oParametros
                cmd.Parameters.Add(p.ParametroPg())
            Next
            If CommandType <> CommandType.StoredProcedure Then
                cmd.CommandText = TSql.Traducir(CommandText, oConexion.Conexion)
                Return cmd
            End If
            ' EXEC name @a = ... is SELECT * FROM name(a => ...); a void function gives no rows set.
            Dim sArgs As String = String.Join(", ", oParametros.Cast(Of SqlParameter).Select(Function(p) p.Nombre & " => @" & p.Nombre))
            Dim sNombre As String = CommandText.Replace("[", "").Replace("]", "").ToLowerInvariant
            Using cmdTipo As New NpgsqlCommand("SELECT bool_and(prorettype = 'void'::regtype) FROM pg_proc WHERE proname = @n AND pg_function_is_visible(oid)", oConexion.Conexion)
                cmdTipo.Parameters.AddWithValue("n", sNombre.Substring(sNombre.LastIndexOf(".") + 1))
                cmd.CommandText = If(Equals(cmdTipo.ExecuteScalar(), True), "SELECT FROM ", "SELECT * FROM ") & sNombre & "(" & sArgs & ")"
            End Using
            Return cmd
        End Function

    End Class

    Public NotInheritable Class SqlParameter
        Inherits DbParameter

        Private eSqlDbType As SqlDbType
        Private bTipoDado As Boolean

        Public Sub New()
        End Sub

        Public Sub New(parameterName As String, value As Object)
            Me.ParameterName = parameterName
            Me.Value = value
        End Sub

        ''' <summary>
        ''' Precision, scale and the three XML schema arguments are ignored here, while SqlClient's
        ''' constructor keeps precision and scale on the parameter.
        ''' </summary>
        Public Sub New(parameterName As String, dbType As SqlDbType, size As Integer, direction As ParameterDirection,
                       precision As Byte, scale As Byte, sourceColumn As String, sourceVersion As DataRowVersion,
                       sourceColumnNullMapping As Boolean, value As Object, xmlSchemaCollectionDatabase As String,
                       xmlSchemaCollectionOwningSchema As String, xmlSchemaCollectionName As String)
            Me.ParameterName = parameterName
            Me.SqlDbType = dbType
            Me.Size = size
            Me.Direction = direction
            Me.SourceColumn = sourceColumn
            Me.SourceVersion = sourceVersion
            Me.SourceColumnNullMapping = sourceColumnNullMapping
            Me.Value = value
        End Sub

        Public Property SqlDbType As SqlDbType
            Get
                Return eSqlDbType
            End Get
            Set(value As SqlDbType)
                eSqlDbType = value
                bTipoDado = True
            End Set
        End Property

        ''' <summary>
        ''' Setting DbType changes nothing in the PostgreSQL type chosen in ParametroPg, unlike
        ''' SqlClient, where DbType and SqlDbType set each other.
        ''' </summary>
        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            bTipoDado = False
        End Sub

        ''' <summary>The name without '@', lower case, as PostgreSQL folds it.</summary>
        Friend ReadOnly Property Nombre As String
            Get
                Return ParameterName.TrimStart("@"c).ToLowerInvariant
            End Get
        End Property

        Friend Function ParametroPg() As NpgsqlParameter
            ' Direction and Size are not passed on, so an output parameter's Value is never filled
            ' in after the command runs, as SqlClient would do.
            Dim p As New NpgsqlParameter(Nombre, If(Value, DBNull.Value))
            If bTipoDado Then
                Select Case eSqlDbType
                    Case SqlDbType.Int : p.NpgsqlDbType = NpgsqlDbType.Integer
                    Case SqlDbType.BigInt : p.NpgsqlDbType = NpgsqlDbType.Bigint
                    Case SqlDbType.SmallInt, SqlDbType.TinyInt : p.NpgsqlDbType = NpgsqlDbType.Smallint
                    Case SqlDbType.Bit : p.NpgsqlDbType = NpgsqlDbType.Boolean
                    Case SqlDbType.DateTime, SqlDbType.SmallDateTime, SqlDbType.DateTime2 : p.NpgsqlDbType = NpgsqlDbType.Timestamp
                    Case SqlDbType.Date : p.NpgsqlDbType = NpgsqlDbType.Date
                    Case SqlDbType.Decimal, SqlDbType.Money : p.NpgsqlDbType = NpgsqlDbType.Numeric
                    Case SqlDbType.Float : p.NpgsqlDbType = NpgsqlDbType.Double
                    Case SqlDbType.Real : p.NpgsqlDbType = NpgsqlDbType.Real
                    Case Else : p.NpgsqlDbType = NpgsqlDbType.Text
                End Select
            ElseIf TypeOf Value Is String Then
                ' SQL Server converts a string to the type it meets; PostgreSQL does that with an untyped value.
                p.NpgsqlDbType = NpgsqlDbType.Unknown
            End If
            Return p
        End Function

    End Class

    Public NotInheritable Class SqlParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly lista As New List(Of SqlParameter)

        ''' <summary>
        ''' Adds without SqlClient's checks, which throw for a null parameter or one already in
        ''' another collection.
        ''' </summary>
        Public Overloads Function Add(value As SqlParameter) As SqlParameter
            lista.Add(value)
            Return value
        End Function

        Public Function AddWithValue(parameterName As String, value As Object) As SqlParameter
            Return Add(New SqlParameter(parameterName, value))
        End Function

        Default Public Shadows Property Item(index As Integer) As SqlParameter
            Get
                Return lista(index)
            End Get
            Set(value As SqlParameter)
                lista(index) = value
            End Set
        End Property

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return lista.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return lista
            End Get
        End Property

        Public Overrides Function Add(value As Object) As Integer
            lista.Add(CType(value, SqlParameter))
            Return lista.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each p As SqlParameter In values
                lista.Add(p)
            Next
        End Sub

        Public Overrides Sub Clear()
            lista.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return lista.Contains(TryCast(value, SqlParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(lista, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return lista.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return lista(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return lista(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return lista.IndexOf(TryCast(value, SqlParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return lista.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            lista.Insert(index, CType(value, SqlParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            lista.Remove(CType(value, SqlParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            lista.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            lista.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            lista(index) = CType(value, SqlParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            lista(IndexOf(parameterName)) = CType(value, SqlParameter)
        End Sub

    End Class

End Namespace
