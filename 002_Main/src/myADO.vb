' Wraps SQL Server access to two databases through one shared connection. Each query method opens
' the connection, runs its command and closes the connection again. When bConexionPermanente is
' set, these methods neither open nor close it, and the caller manages it with AbrirConexion and
' CerrarConexion. getTable, getSQL and ReturnDataTableStoreProcedure return the filled DataTable
' and let errors propagate. RunSQL, DCount and DMax turn errors into False or -1. Parameters come
' from a Hashtable of name/value pairs.
Imports System.Data.SqlClient
Imports ctlIng

Public Class myADO
    ''' <summary>
    ''' When True, sqlConex must already be open through AbrirConexion, and every command runs
    ''' against whichever database was opened last.
    ''' </summary>
    Public Shared bConexionPermanente As Boolean

    Public Enum tBDTipo
        Texto = 0
        Numérico = 1
        Fecha = 2
        Booleano = 3
    End Enum

    Public Enum tBDLista
        Biostar = 0
        CynoLin = 1
    End Enum

    Public Structure tBD
        Dim tipo As tBDTipo
        Dim value As String
    End Structure

    ''' <summary>
    ''' The single connection that every method uses; each AbrirConexion call replaces it with a new
    ''' object.
    ''' </summary>
    Private Shared sqlConex As SqlConnection
    Public Shared ReadOnly Property BDConexion As tBDLista
        Get
            ' Suprema input maps to Biostar; any other input maps to CynoLin.
            If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
                Return tBDLista.Biostar
            Else
                Return tBDLista.CynoLin
            End If
        End Get
    End Property
    Public Shared sMsgErrorConex As String
    ''' <summary>
    ''' Biostar doubles as the default and means "use BDConexion". Passing Biostar explicitly gives
    ''' CynoLin unless the input is Suprema. BDCon is ByRef, so the caller's variable receives the
    ''' resolved value.
    ''' </summary>
    Public Shared Function AbrirConexion(Optional ByRef BDCon As tBDLista = tBDLista.Biostar) As Boolean
        Try
            If BDCon = tBDLista.Biostar Then
                BDCon = BDConexion
            End If
            Select Case BDCon
                Case tBDLista.Biostar
                    sqlConex = New SqlConnection(ConfigBD.StringConexionBDBiostar)
                Case tBDLista.CynoLin
                    sqlConex = New SqlConnection(ConfigBD.StringConexionBDCynoLin)
            End Select
            ' If Open fails, the error text goes to sMsgErrorConex and False is returned. Query
            ' methods don't check this result, so the failure appears when their command runs.
            sqlConex.Open()
            sMsgErrorConex = ""
            AbrirConexion = True
        Catch ex As Exception
            sMsgErrorConex = ex.Message
            AbrirConexion = False
        End Try
    End Function
    Public Shared Function CerrarConexion() As Boolean
        Try
            ' If sqlConex was never created, this throws, and the Catch turns that into False.
            sqlConex.Close()
            CerrarConexion = True
        Catch
            CerrarConexion = False
        End Try
    End Function
    ''' <summary>
    ''' Inside these methods the BDConexion parameter hides the shared property of the same name.
    ''' Its default, Biostar, is resolved to the property's value by AbrirConexion.
    ''' </summary>
    Public Shared Function getTable(ByVal sTabla As String, Optional ByVal sFiltro As String = "", Optional ByVal BDConexion As tBDLista = tBDLista.Biostar) As DataTable
        Dim oDa As New SqlDataAdapter
        Dim oDs As DataSet
        Dim sSQL As String

        If Not bConexionPermanente Then AbrirConexion(BDConexion)

        ' sTabla and sFiltro are inserted into the text unchanged; getTable("LANG", "COD='X'")
        ' runs SELECT * FROM LANG WHERE COD='X'.
        sSQL = "SELECT * FROM " & sTabla
        If sFiltro <> "" Then sSQL = sSQL & " WHERE " & sFiltro
        oDa.SelectCommand = New SqlCommand(sSQL)
        oDa.SelectCommand.Connection = sqlConex
        oDs = New DataSet
        ' If Fill throws, the connection is still closed and the exception reaches the caller.
        Try
            oDa.Fill(oDs, "TABLA")
        Finally
            If Not bConexionPermanente Then CerrarConexion()
        End Try
        ' Fill stored its result under the name "TABLA", so it is read back by that name.
        getTable = oDs.Tables("TABLA")
    End Function
    Public Shared Function getSQL(ByVal sSQL As String, Optional ByVal BDConexion As tBDLista = tBDLista.Biostar, Optional ByVal params As Hashtable = Nothing) As DataTable
        Dim oDa As New SqlDataAdapter
        Dim oDs As DataSet

        If Not bConexionPermanente Then AbrirConexion(BDConexion)

        oDa.SelectCommand = New SqlCommand(sSQL)
        oDa.SelectCommand.Connection = sqlConex
        ' params may be Nothing, in which case no parameters are added.
        AgregarParametros(oDa.SelectCommand, params)
        oDs = New DataSet
        Try
            oDa.Fill(oDs, "TABLA")
        Finally
            If Not bConexionPermanente Then CerrarConexion()
        End Try
        getSQL = oDs.Tables("TABLA")
    End Function
    Public Shared Function RunSQL(ByVal sSQL As String, Optional ByVal BDConexion As tBDLista = tBDLista.Biostar, Optional ByVal params As Hashtable = Nothing) As Boolean
        ' Any failure is reported only as False, and the connection is closed in that case too.
        Try
            Dim sqlCmd As New SqlCommand
            If Not bConexionPermanente Then AbrirConexion(BDConexion)
            sqlCmd = New SqlCommand(sSQL, sqlConex)
            AgregarParametros(sqlCmd, params)
            ' If this throws, the next line's close is skipped and the Catch closes the connection
            ' instead.
            sqlCmd.ExecuteNonQuery()
            If Not bConexionPermanente Then CerrarConexion()
            RunSQL = True
        Catch ex As Exception
            If Not bConexionPermanente Then CerrarConexion()
            RunSQL = False
        End Try
    End Function

    ''' <summary>
    ''' Runs a stored procedure by name, passing params as its arguments. Unlike RunSQL, a Fill
    ''' error propagates after the connection is closed.
    ''' </summary>
    Public Shared Function ReturnDataTableStoreProcedure(ByVal spname As String, ByRef params As Hashtable, Optional ByVal BDConexion As tBDLista = tBDLista.Biostar) As DataTable
        Dim sqlCmd As New SqlCommand
        Dim oDa As SqlDataAdapter
        Dim ds As New DataSet

        If Not bConexionPermanente Then AbrirConexion(BDConexion)

        sqlCmd = New SqlCommand(spname, sqlConex)
        sqlCmd.CommandType = CommandType.StoredProcedure

        'create the parameter programmatically
        AgregarParametros(sqlCmd, params)

        oDa = New SqlDataAdapter(sqlCmd)
        Try
            oDa.Fill(ds, "TABLA")
        Finally
            If Not bConexionPermanente Then CerrarConexion()
        End Try

        Return ds.Tables("TABLA")
    End Function
    Private Shared Sub AgregarParametros(ByVal sqlCmd As SqlCommand, ByVal params As Hashtable)
        If params Is Nothing Then Exit Sub
        For Each param As DictionaryEntry In params
            ' Each key is used as the parameter name exactly as written, for example "@id";
            ' AddWithValue infers the SQL type from the value.
            sqlCmd.Parameters.AddWithValue(CStr(param.Key), param.Value)
        Next
    End Sub

#Region "AGREGADO"
    Public Shared Function DCount(ByVal tabla As String, Optional ByVal BDConexion As tBDLista = tBDLista.Biostar) As String
        Dim sTotal As String
        Dim sqlCmd As SqlCommand
        Dim sSQL As String

        Try
            If Not bConexionPermanente Then AbrirConexion(BDConexion)
            sSQL = "SELECT COUNT(*) FROM " & tabla
            sqlCmd = New SqlCommand(sSQL, sqlConex)
            ' On failure the Catch returns -1, which becomes the string "-1" because the return
            ' type is String.
            sTotal = CStr(sqlCmd.ExecuteScalar)
            If Not bConexionPermanente Then CerrarConexion()
            Return sTotal
        Catch ex As Exception
            If Not bConexionPermanente Then CerrarConexion()
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' With no declared return type this returns Object: the maximum value, DBNull for an empty
    ''' table, or -1 on any error.
    ''' </summary>
    Public Shared Function DMax(ByVal campo As String, ByVal tabla As String, Optional ByVal BDConexion As tBDLista = tBDLista.Biostar)
        Dim obj As Object, sqlCmd As SqlCommand
        Dim sSQL As String

        Try
            If Not bConexionPermanente Then AbrirConexion(BDConexion)
            sSQL = "SELECT MAX(" & campo & ") FROM " & tabla
            sqlCmd = New SqlCommand(sSQL, sqlConex)
            obj = sqlCmd.ExecuteScalar
            If Not bConexionPermanente Then CerrarConexion()
            Return obj
        Catch ex As Exception
            If Not bConexionPermanente Then CerrarConexion()
            Return -1
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Builds an adapter whose four commands share sqlConex, without executing any of them. The
    ''' connection is closed again before returning, and a later Fill or Update opens and closes it
    ''' itself.
    ''' </summary>
    Public Shared Function VincularGrid(ByVal sSQLSelCmd As String, ByVal sSQLUpdtCmd As String, ByVal UpdateParam As Data.SqlClient.SqlParameter(), ByVal sSQLInsertCmd As String, ByRef InsertParam As Data.SqlClient.SqlParameter(), ByVal sSQLDeleteCmd As String, ByRef DeleteParam As Data.SqlClient.SqlParameter(), Optional ByVal BDConexion As tBDLista = tBDLista.Biostar) As SqlDataAdapter
        Dim oSqlCmdSel As New SqlCommand
        Dim oSqlCmdUpdt As New SqlCommand
        Dim oSqlCmdIns As New SqlCommand
        Dim oSqlCmdDelete As New SqlCommand

        If Not bConexionPermanente Then AbrirConexion(BDConexion)

        oSqlCmdSel.Connection = sqlConex
        oSqlCmdSel.CommandText = sSQLSelCmd

        oSqlCmdUpdt.Connection = sqlConex
        oSqlCmdUpdt.CommandText = sSQLUpdtCmd
        ' A SqlParameter can belong to only one command's collection. Each of the three arrays
        ' must therefore hold its own instances; reusing one throws ArgumentException.
        oSqlCmdUpdt.Parameters.AddRange(UpdateParam)

        oSqlCmdIns.Connection = sqlConex
        oSqlCmdIns.CommandText = sSQLInsertCmd
        oSqlCmdIns.Parameters.AddRange(InsertParam)

        oSqlCmdDelete.Connection = sqlConex
        oSqlCmdDelete.CommandText = sSQLDeleteCmd
        oSqlCmdDelete.Parameters.AddRange(DeleteParam)

        Dim da As New SqlDataAdapter
        da.SelectCommand = oSqlCmdSel
        da.UpdateCommand = oSqlCmdUpdt
        da.InsertCommand = oSqlCmdIns
        da.DeleteCommand = oSqlCmdDelete
        If Not bConexionPermanente Then CerrarConexion()
        VincularGrid = da
    End Function
End Class
