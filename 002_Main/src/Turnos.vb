Imports System.Data.SqlClient
Public Class Turnos

    ''' <summary>
    ''' Builds the grid query text without running it. Each time column is prefixed with a fixed
    ''' date, converted to datetime and formatted with style 114 (hh:mi:ss:mmm). It is then cut to
    ''' VARCHAR(5), so a stored '8:30' comes out as '08:30'.
    ''' </summary>
    Shared Function SQLGridTurnos() As String
        Dim strSQL As String

        ' colorAux is an empty placeholder. The computed time columns have no alias, so readers of
        ' the result must address them by position.
        strSQL = "SELECT idTurno, codigo, nombre, color,'' AS colorAux, nTramos"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + horas),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo1HoraE),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo1HoraS),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo2HoraE),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo2HoraS),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo3HoraE),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo3HoraS),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo4HoraE),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo4HoraS),114)"
        strSQL += " FROM TURNOS"
        strSQL += " ORDER BY nombre"

        Return strSQL
    End Function

    Shared Function CargarGridTurnos() As DataTable

        Dim strSQL As String

        ' The SQL comes from SQLGridTurnos, so the grid query text lives in one place.
        strSQL = SQLGridTurnos()
        Return (myADO.getSQL(strSQL, myADO.tBDLista.CynoLin))

    End Function

    Shared Function CargarGridTurnosCalendario(ByVal anyo As Integer, ByVal nivel As Integer, Optional ByVal nDeptIdn As Integer = 0, Optional ByVal nUserIdn As Integer = 0) As DataTable
        'Turnos y fichajes
        Dim hsArguments As Hashtable = New Hashtable()

        ' The Hashtable keys must match the procedure's parameter names. Note that the keys are
        ' @nDeptId and @nUserId, while the arguments end in Idn.
        hsArguments.Add("@anyo", anyo)
        hsArguments.Add("@nivel", nivel)
        hsArguments.Add("@nDeptId", nDeptIdn)
        ' nDeptIdn and nUserIdn default to 0 when the caller omits them, and that 0 is passed on
        ' as is.
        hsArguments.Add("@nUserId", nUserIdn)

        Return (myADO.ReturnDataTableStoreProcedure("CargarGridTurnosCalendario", hsArguments, myADO.tBDLista.CynoLin))
    End Function

    Shared Function CargarGridTurnosCalendarioModoNuevo() As DataTable
        'Turnos, vacaciones y ausencias
        Dim strSQL As String

        'Añadimos la columna ordre para que cargue Vacaciones en primer lugar
        strSQL = "SELECT idTurno, codigo, nombre, color, '' as colorAux, 0 as dias, especial, ordre, horas, 0.0 as HorasAsignadas"
        ' Returns every turno, unordered. dias, colorAux and HorasAsignadas are constant
        ' placeholder columns, and horas is returned raw rather than formatted as in the grid
        ' queries.
        strSQL += " FROM turnos"

        Return (myADO.getSQL(strSQL, myADO.tBDLista.CynoLin))
    End Function


    Shared Function CargarNombreTurnos() As DataTable
        Dim strSQL As String

        strSQL = "SELECT idTurno,nombre"
        strSQL += " FROM TURNOS"
        strSQL += " ORDER BY nombre"

        ' Only id and name, ordered by name, which suits name lists.
        Return (myADO.getSQL(strSQL, myADO.tBDLista.CynoLin))
    End Function

    Shared Function CargarTodoTurnos() As DataTable
        Dim strSQL As String


        ' Same formatting as SQLGridTurnos, but each HoraE and HoraS is followed by its Horquilla
        ' time for all four tramos. The column positions therefore differ from the grid query, and
        ' this text is built separately.
        strSQL = "SELECT idTurno, codigo, nombre, color,'' AS colorAux, nTramos"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + horas),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo1HoraE),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo1HorquillaE),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo1HoraS),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo1HorquillaS),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo2HoraE),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo2HorquillaE),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo2HoraS),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo2HorquillaS),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo3HoraE),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo3HorquillaE),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo3HoraS),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo3HorquillaS),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo4HoraE),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo4HorquillaE),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo4HoraS),114)"
        strSQL += ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + tramo4HorquillaS),114)"
        strSQL += " FROM TURNOS"
        strSQL += " ORDER BY nombre"

        Return (myADO.getSQL(strSQL, myADO.tBDLista.CynoLin))
    End Function

    ''' <summary>
    ''' A turno can be deleted only when it is neither special nor has assigned days. VB's Or
    ''' evaluates both calls, so the CALENDARIO_TURNO query runs even for special turnos.
    ''' </summary>
    Shared Function puedoBorrarTurno(ByVal idTurno As Integer) As Boolean
        'No se puede borrar un turno si:
        'es especial o tiene días asignados
        If (esTurnoEspecial(idTurno) Or tieneDiasAsignados(idTurno)) Then
            Return False
        Else
            Return True
        End If
    End Function

    Shared Function esTurnoEspecial(ByVal idTurno As Integer) As Boolean
        Dim DT As DataTable
        Dim strSQL As String

        strSQL = "SELECT especial"
        strSQL += " FROM TURNOS"
        strSQL += " WHERE idTurno = " & idTurno
        DT = (myADO.getSQL(strSQL, myADO.tBDLista.CynoLin))

        ' Any non-NULL especial value, including 0, counts as special, and only NULL means
        ' ordinary. Rows(0) throws if no turno has this idTurno.
        If TypeOf DT.Rows(0)(0) Is DBNull Then
            Return False
        Else
            Return True
        End If
    End Function


    Private Shared Function tieneDiasAsignados(ByVal idTurno As Integer) As Boolean
        Dim DT As DataTable
        Dim strSQL As String

        strSQL = "SELECT idTurno"
        strSQL += " FROM CALENDARIO_TURNO"
        strSQL += " WHERE idTurno = " & idTurno
        ' Grouping on the single idTurno with HAVING keeps one row only when the assigned days
        ' total more than zero. For example, rows of 0 and 0 give no row, while 2 and 0 give one
        ' row. SUM ignores NULL values, so a turno whose rows are all NULL also returns no row.
        strSQL += " GROUP BY idTurno"
        strSQL += " HAVING sum(nDiasAsignados) > 0"
        DT = (myADO.getSQL(strSQL, myADO.tBDLista.CynoLin))

        Return (DT.Rows.Count > 0)
    End Function

End Class
