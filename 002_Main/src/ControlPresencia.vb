Imports Microsoft.VisualBasic
Imports System.Data
Imports System

Public Class ControlPresencia

    ''' <summary>
    ''' Returns each mark-type code with its label in the current application language, read from
    ''' the LANG column named by LANG.LangApp. The LEFT JOIN keeps types that have no LANG row, and
    ''' their label comes back null. With no declared return type, the function returns Object.
    ''' </summary>
    Public Shared Function CargarComboTiposMarcajes()
        Dim rdoDatos As DataTable
        Dim SQL As String

        SQL = " SELECT CodTipoMarcaje,L." & LANG.LangApp & " AS TipoMarcaje"
        SQL = SQL & " FROM TIPOS_MARCAJES TM LEFT JOIN LANG L ON TM.TipoMarcaje=L.Cod"
        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.Biostar)

        Return (rdoDatos)
    End Function

    ''' <summary>
    ''' Lists every mark in the event log, newest first, with user, department and localized type.
    ''' In Suprema mode the marks come from TB_EVENT_LOG_BIOSTAR and the users from the database
    ''' named by ConfigBD.BDBiostar. Otherwise both come from the CynoLin connection's own
    ''' TB_EVENT_LOG_D2 and tb_user.
    ''' </summary>
    Public Shared Function CargarGridTB_EVENT_LOG() As DataTable
        Dim rdoDatos As DataTable
        Dim SQL As String
        Dim nombreTBEventLog As String
        Dim bd As String

        If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
            nombreTBEventLog = "TB_EVENT_LOG_BIOSTAR"
            ' "[name].[dbo]." turns tb_user into a three-part name, so the join can reach another
            ' database on the same server. An empty prefix leaves tb_user unqualified.
            bd = "[" & ConfigBD.BDBiostar & "].[dbo]."
        Else
            nombreTBEventLog = "TB_EVENT_LOG_D2"
            bd = ""
        End If

        ' Style 103 gives dd/mm/yyyy, and style 108 cut to 5 characters gives hh:mm. DATENAME
        ' weekday follows the session language, so the three-letter day prefix can change with it,
        ' e.g. "Mon, dd/mm/yyyy hh:mm".
        SQL = "SELECT el.id,el.codusuario,el.tipo, el.fecha, LEFT(DATENAME(weekday, el.fecha),3) + ', ' + CONVERT(varchar, el.fecha, 103) + ' ' + CONVERT(varchar(5), el.fecha, 108) AS FechaTexto"
        SQL = SQL & ",u.sUserName, u.nDepartmentIdn,L." & LANG.LangApp & " AS TipoMarcaje"
        ' These are all inner joins, so a mark is left out of the grid when its type has no LANG
        ' label or its user is not found in tb_user.
        SQL = SQL & " FROM ( (" & nombreTBEventLog & " el INNER JOIN tipos_marcajes tm ON el.codtipomarcaje=tm.codtipoMarcaje)"
        SQL = SQL & " INNER JOIN lang l ON tm.TipoMarcaje=L.Cod)"
        SQL = SQL & " INNER JOIN " & bd & "tb_user u ON el.codusuario=u.nuseridn"
        SQL = SQL & " ORDER BY FECHA DESC"
        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.CynoLin)

        Return (rdoDatos)
    End Function

    ''' <summary>
    ''' Refreshes tb_event_log_informe through calculahoras, then reads it back. The filter
    ''' arguments act only through that stored procedure call. The SELECT itself has no WHERE, so it
    ''' returns every row the table then holds. The LEFT JOINs keep report rows that have no
    ''' matching user or incidence.
    ''' </summary>
    Public Shared Function CargarGridInforme(ByVal sCodUser As String, ByVal nDepartmentIdn As String, ByVal fechaD As DateTime, ByVal fechaH As DateTime) As DataTable
        Dim rdoDatos As DataTable
        Dim SQL As String
        Dim bd As String

        ejecutarSPCalculaHoras(sCodUser, nDepartmentIdn, fechaD, fechaH)

        If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
            bd = "[" & ConfigBD.BDBiostar & "].[dbo]."
        Else
            bd = ""
        End If

        SQL = "SELECT inf.id, inf.codusuario, inf.fecha, LEFT(DATENAME(weekday, inf.fecha),3) + ', ' + CONVERT(varchar, inf.fecha, 103) AS FechaTexto"
        ' The last column has no alias, so it takes the name of the LANG column, which is the
        ' current language code.
        SQL = SQL & ", u.sUserName, u.nDepartmentIdn, inf.entrada, inf.salida, inf.horas, inf.fuera, inf.saldo, inf.incidencia, l." & LANG.LangApp
        SQL = SQL & " FROM tb_event_log_informe inf LEFT JOIN " & bd & " tb_user u ON inf.codusuario = u.nUserIdn"
        SQL = SQL & " LEFT JOIN Incidencias inc ON inf.codIncidencia = inc.CodIncidencia"
        SQL = SQL & " LEFT JOIN LANG l ON inc.Incidencia = l.cod"
        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.CynoLin)

        Return (rdoDatos)
    End Function

    ''' <summary>
    ''' Runs calculahoras once for the filter as given. When a department is chosen without a user,
    ''' it runs again for each department returned by cargarArbolDept, that is, every descendant in
    ''' the tree. That way the report also holds rows for subdepartments.
    ''' </summary>
    Private Shared Sub ejecutarSPCalculaHoras(ByVal sCodUser As String, ByVal nDepartmentIdn As String, ByVal fechaD As DateTime, ByVal fechaH As DateTime)
        Dim parametros As New System.Collections.Hashtable
        Dim Desde As String
        Dim Hasta As String
        Dim rdoDatos As DataTable
        Dim i As Integer

        ' "-1" means all users and "0" means all departments. Both become empty strings before
        ' they are passed as @CodUs and @nDepartmentIdn.
        If sCodUser = "-1" Then
            sCodUser = ""
        End If

        If nDepartmentIdn = "0" Then
            nDepartmentIdn = ""
        End If

        ' VB Format turns the dates into text that covers whole days: fechaD from 00:00:00 and
        ' fechaH through 23:59:59. SQL Server reads the yyyyMMdd form the same way whatever its
        ' date setting.
        Desde = Format(fechaD, "yyyyMMdd") + " 00:00:00"
        Hasta = Format(fechaH, "yyyyMMdd") + " 23:59:59"
        parametros.Add("@CodUs", sCodUser)
        parametros.Add("@nDepartmentIdn", nDepartmentIdn)
        parametros.Add("@DESDE", Desde)
        parametros.Add("@HASTA", Hasta)
        If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
            parametros.Add("@BD", "BS")
        Else
            parametros.Add("@BD", "BELTEZO")
        End If
        myADO.ReturnDataTableStoreProcedure("calculahoras", parametros, myADO.tBDLista.CynoLin)

        ' This test runs after the blanking above, so department "0" or any specific user skips
        ' the loop. Clear is needed on each pass because Hashtable.Add throws on a key that
        ' already exists.
        If sCodUser = "" And nDepartmentIdn <> "" Then
            rdoDatos = Departamentos.cargarArbolDept(nDepartmentIdn)
            For i = 0 To (rdoDatos.Rows.Count - 1)
                parametros.Clear()
                parametros.Add("@CodUs", sCodUser)
                parametros.Add("@nDepartmentIdn", rdoDatos.Rows.Item(i).Item("nDepartmentIdn").ToString)
                parametros.Add("@DESDE", Desde)
                parametros.Add("@HASTA", Hasta)
                If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
                    parametros.Add("@BD", "BS")
                Else
                    parametros.Add("@BD", "BELTEZO")
                End If
                myADO.ReturnDataTableStoreProcedure("calculahoras", parametros, myADO.tBDLista.CynoLin)
            Next
        End If

    End Sub


    ''' <summary>
    ''' Same refresh and joins as CargarGridInforme. It adds formatted times and the total columns,
    ''' and can append sFiltro as a WHERE clause. An empty sFiltro returns every row.
    ''' </summary>
    Public Shared Function CargarReportViewer(ByVal sCodUser As String, ByVal nDepartmentIdn As String, ByVal fechaD As DateTime, ByVal fechaH As DateTime, ByVal sFiltro As String) As DataTable
        Dim rdoDatos As DataTable
        Dim SQL As String
        Dim bd As String

        ejecutarSPCalculaHoras(sCodUser, nDepartmentIdn, fechaD, fechaH)

        ' As in CargarGridInforme: the report table is the program's own, and in Suprema mode the
        ' employees are the reader's.
        If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
            bd = "[" & ConfigBD.BDBiostar & "].[dbo]."
        Else
            bd = ""
        End If

        SQL = "SELECT CodUsuario, inf.CodIncidencia, u.sUserName as Nombre, LEFT(DATENAME(weekday, Fecha),3) + ', ' + CONVERT(varchar,Fecha, 103) AS Fecha, CONVERT(varchar, Entrada, 108) AS Entrada"
        SQL = SQL & ", CONVERT(varchar, Salida, 108) AS Salida, Horas, Fuera, Saldo, l." & LANG.LangApp & " AS TextoIncidencia"
        SQL = SQL & ",TotalHorasTrabajadas,TotalHorasFuera,TotalSaldo"
        SQL = SQL & " FROM tb_event_log_informe inf LEFT JOIN " & bd & "tb_user u ON inf.CodUsuario = u.nUserIdn"
        SQL = SQL & " LEFT JOIN Incidencias inc ON inf.CodIncidencia = inc.CodIncidencia"
        SQL = SQL & " LEFT JOIN LANG L ON inc.Incidencia=L.cod"

        ' sFiltro is inserted as raw SQL text, so it must be a valid condition over the aliases
        ' inf, u, inc and L.
        If sFiltro <> "" Then
            SQL = SQL & " WHERE (" & sFiltro & ")"
        End If

        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.CynoLin)

        Return (rdoDatos)

    End Function

    ''' <summary>
    ''' Deletes marks from the active log table whose Fecha falls within the two bounds, both ends
    ''' included because of BETWEEN. The bounds keep their time of day, and the result of
    ''' myADO.RunSQL is passed back unchanged.
    ''' </summary>
    Public Shared Function EliminarMarcajes(ByVal FechaDesde As Date, ByVal FechaHasta As Date) As Boolean
        Dim SQL As String
        Dim sDesde As String
        Dim sHasta As String
        Dim nombreTBEventLog As String

        If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
            nombreTBEventLog = "TB_EVENT_LOG_BIOSTAR"
        Else
            nombreTBEventLog = "TB_EVENT_LOG_D2"
        End If

        sDesde = Format(FechaDesde, "yyyyMMdd HH:mm:ss")
        sHasta = Format(FechaHasta, "yyyyMMdd HH:mm:ss")

        SQL = "DELETE FROM " & nombreTBEventLog
        SQL = SQL & " WHERE Fecha BETWEEN '" & sDesde & "' AND '" & sHasta & "'"

        Return (myADO.RunSQL(SQL, myADO.tBDLista.CynoLin))
    End Function

    ''' <summary>
    ''' Unlike ejecutarSPCalculaHoras, the bounds keep their own times rather than being widened to
    ''' whole days. The function has no declared return type, so the procedure's result is returned
    ''' as Object.
    ''' </summary>
    Public Shared Function ImportarMarcajes(ByVal FechaDesde As Date, ByVal FechaHasta As Date)
        Dim parametros As New System.Collections.Hashtable
        Dim sDesde As String
        Dim sHasta As String

        sDesde = Format(FechaDesde, "yyyyMMdd HH:mm:ss")
        sHasta = Format(FechaHasta, "yyyyMMdd HH:mm:ss")

        parametros.Add("@DESDE", sDesde)
        parametros.Add("@HASTA", sHasta)
        If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
            parametros.Add("@BD", "BS")
        Else
            parametros.Add("@BD", "BELTEZO")
        End If

        Return (myADO.ReturnDataTableStoreProcedure("IMPORTAR_MARCAJES", parametros, myADO.tBDLista.CynoLin))
    End Function


End Class
