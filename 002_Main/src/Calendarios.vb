Imports Microsoft.VisualBasic
Imports System.Data

''' <summary>
''' Static helpers over the calendar tables on the CynoLin connection and the user table on the
''' Biostar connection. There are three calendar levels (general per year, per department, per
''' user), and the vacation methods combine them: the department calendar wins over the general one,
''' and the result is prorated by the user's active days in the year.
''' </summary>
Public Class Calendarios

    ''' <summary>
    ''' Lists every year that has a general calendar, newest first.
    ''' </summary>
    Public Shared Function CargarCalendarioGeneral() As DataTable
        Dim SQL As String

        SQL = "SELECT Anyo"
        SQL = SQL & " FROM CALENDARIO_GENERAL"
        SQL = SQL & " ORDER BY Anyo DESC"

        Return (myADO.getSQL(SQL, myADO.tBDLista.CynoLin))
    End Function

    Public Shared Function CargarGridCalendarios(ByVal BDConexion As myADO.tBDLista, ByVal anyo As Integer, Optional ByVal nDeptId As Integer = 0, Optional ByVal nUserId As Integer = 0) As DataTable
        Dim Parameters As New System.Collections.Hashtable

        Parameters.Add("@anyo", anyo)
        Parameters.Add("@nDeptId", nDeptId)
        Parameters.Add("@nUserId", nUserId)

        ' Only Biostar and CynoLin add @BDConexion; any other value leaves the parameter out of
        ' the Hashtable.
        If BDConexion = myADO.tBDLista.Biostar Then
            Parameters.Add("@BDConexion", "[" + ConfigBD.BDBiostar + "].[dbo].")
        ElseIf BDConexion = myADO.tBDLista.CynoLin Then
            Parameters.Add("@BDConexion", "[" + ConfigBD.BDCynoLin + "].[dbo].")
        End If

        Return myADO.ReturnDataTableStoreProcedure("CargarGridCalendarios", Parameters, myADO.tBDLista.CynoLin)
    End Function

    ''' <summary>
    ''' Each Existe* method selects a constant 1 for the matching key and only tests whether any row
    ''' came back.
    ''' </summary>
    Public Shared Function ExisteCalendarioAño(ByVal Anyo As Integer) As Boolean
        Dim rdoDatos As DataTable
        Dim SQL As String

        SQL = "SELECT 1 as existeAnyo"
        SQL = SQL & " FROM CALENDARIO_GENERAL"
        SQL = SQL & " WHERE Anyo= " & Anyo

        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.CynoLin)

        Return (rdoDatos.Rows.Count > 0)
    End Function

    Public Shared Function ExisteCalendarioDept(ByVal Anyo As Integer, ByVal idDept As Integer) As Boolean
        Dim rdoDatos As DataTable
        Dim SQL As String

        SQL = "SELECT 1 as existeCalDept"
        SQL = SQL & " FROM CALENDARIO_DEPT"
        SQL = SQL & " WHERE Anyo= " & Anyo
        SQL = SQL & " AND codDept= " & idDept

        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.CynoLin)

        Return (rdoDatos.Rows.Count > 0)
    End Function

    Public Shared Function ExisteCalendarioUser(ByVal Anyo As Integer, ByVal idUser As Integer) As Boolean
        Dim rdoDatos As DataTable
        Dim SQL As String

        SQL = "SELECT 1 as existeCalUser"
        SQL = SQL & " FROM CALENDARIO_USUARIOS"
        SQL = SQL & " WHERE Anyo= " & Anyo
        SQL = SQL & " AND codUsu= " & idUser

        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.CynoLin)

        Return (rdoDatos.Rows.Count > 0)
    End Function

    ''' <summary>
    ''' The three *PorPK loaders return the same vacation and hours columns for one level. Callers
    ''' such as ObtenerDiasVacacionesUser check existence first because they read Rows(0) directly.
    ''' </summary>
    Public Shared Function cargarCalendarioGeneralPorPK(ByVal Anyo As Integer) As DataTable
        Dim SQL As String

        SQL = "SELECT Anyo, CadLab, nDiasVac, nDiasVacDisfrutadas, nDiasVacPendientes, nHorasConv, nHorasConvAsignadas, Comentario"
        SQL = SQL & " FROM CALENDARIO_GENERAL"
        SQL = SQL & " WHERE Anyo = " & Anyo

        Return (myADO.getSQL(SQL, myADO.tBDLista.CynoLin))
    End Function

    Public Shared Function cargarCalendarioDeptPorPK(ByVal Anyo As Integer, ByVal DeptIdn As Integer) As DataTable
        Dim SQL As String

        SQL = "SELECT codDept, Anyo, CadLab, nDiasVac, nDiasVacDisfrutadas, nDiasVacPendientes, nHorasConv, nHorasConvAsignadas, Comentario"
        SQL = SQL & " FROM CALENDARIO_DEPT"
        SQL = SQL & " WHERE Anyo = " & Anyo
        SQL = SQL & " AND codDept = " & DeptIdn

        Return (myADO.getSQL(SQL, myADO.tBDLista.CynoLin))
    End Function

    Public Shared Function cargarCalendarioUserPorPK(ByVal Anyo As Integer, ByVal UserIdn As Integer) As DataTable
        Dim SQL As String

        SQL = "SELECT codUsu, Anyo, CadLab, nDiasVac, nDiasVacDisfrutadas, nDiasVacPendientes, nHorasConv, nHorasConvAsignadas, Comentario"
        SQL = SQL & " FROM CALENDARIO_USUARIOS"
        SQL = SQL & " WHERE Anyo = " & Anyo
        SQL = SQL & " AND codUsu = " & UserIdn

        Return (myADO.getSQL(SQL, myADO.tBDLista.CynoLin))
    End Function

    ''' <summary>
    ''' getIdTurnoVacaciones, getIdTurnoLaboral and getIdTurnoFinSemana each read the first shift
    ''' row flagged with their especial code ('V', 'L', 'FS'). With no such row, Rows(0) throws
    ''' rather than returning a default.
    ''' </summary>
    Public Shared Function getIdTurnoVacaciones() As Integer
        Dim rdoDatos As DataTable
        Dim SQL As String

        SQL = "SELECT idTurno"
        SQL = SQL & " FROM TURNOS"
        SQL = SQL & " WHERE especial = 'V'"

        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.CynoLin)

        Return (rdoDatos.Rows(0).Item(0))
    End Function

    Public Shared Function getIdTurnoLaboral() As Integer
        Dim rdoDatos As DataTable
        Dim SQL As String

        SQL = "SELECT idTurno"
        SQL = SQL & " FROM TURNOS"
        SQL = SQL & " WHERE especial = 'L'"

        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.CynoLin)

        Return (rdoDatos.Rows(0).Item(0))
    End Function

    Public Shared Function getIdTurnoFinSemana() As Integer
        Dim rdoDatos As DataTable
        Dim SQL As String

        SQL = "SELECT idTurno"
        SQL = SQL & " FROM TURNOS"
        SQL = SQL & " WHERE especial = 'FS'"

        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.CynoLin)

        Return (rdoDatos.Rows(0).Item(0))
    End Function

    ''' <summary>
    ''' The three getIdCalendario* methods return the calendar's id column, or -1 when no calendar
    ''' exists for that key and year.
    ''' </summary>
    Public Shared Function getIdCalendarioGeneral(ByVal anyo As Integer) As Integer
        Dim rdoDatos As DataTable
        Dim SQL As String

        SQL = "SELECT id"
        SQL = SQL & " FROM CALENDARIO_GENERAL"
        SQL = SQL & " WHERE Anyo = " & anyo

        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.CynoLin)

        If rdoDatos.Rows.Count > 0 Then
            Return (rdoDatos.Rows(0).Item(0))
        End If

        Return (-1)
    End Function

    Public Shared Function getIdCalendarioDept(ByVal codDept As Integer, ByVal anyo As Integer) As Integer
        Dim rdoDatos As DataTable
        Dim SQL As String

        SQL = "SELECT id"
        SQL = SQL & " FROM CALENDARIO_DEPT"
        SQL = SQL & " WHERE codDept = " & codDept
        SQL = SQL & " AND Anyo = " & anyo

        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.CynoLin)

        If rdoDatos.Rows.Count > 0 Then
            Return (rdoDatos.Rows(0).Item(0))
        End If

        Return (-1)
    End Function

    Public Shared Function getIdCalendarioUser(ByVal codUsu As Integer, ByVal anyo As Integer) As Integer
        Dim rdoDatos As DataTable
        Dim SQL As String

        SQL = "SELECT id"
        SQL = SQL & " FROM CALENDARIO_USUARIOS"
        SQL = SQL & " WHERE codUsu = " & codUsu
        SQL = SQL & " AND Anyo = " & anyo

        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.CynoLin)

        If rdoDatos.Rows.Count > 0 Then
            Return (rdoDatos.Rows(0).Item(0))
        End If

        Return (-1)
    End Function

    ''' <summary>
    ''' True when CALENDARIO_TURNO has a row matching all three of idTurno, nivel and id.
    ''' </summary>
    Public Shared Function existeCalendarioTurno(ByVal idTurno As Integer, ByVal nivel As Integer, ByVal id As Integer) As Boolean
        Dim rdoDatos As DataTable
        Dim SQL As String

        SQL = "SELECT 1"
        SQL = SQL & " FROM CALENDARIO_TURNO"
        SQL = SQL & " WHERE idTurno = " & idTurno
        SQL = SQL & " AND nivel = " & nivel
        SQL = SQL & " AND id = " & id

        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.CynoLin)

        Return (rdoDatos.Rows.Count > 0)
    End Function

    ''' <summary>
    ''' Returns the fraction of the year the user is active. Start and end dates from TB_USER are
    ''' clamped to the year's bounds, and the inclusive day count is divided by 365 or 366. Example:
    ''' in a 365-day year, a start on day 91 with no end date gives (365 - 91 + 1) / 365 = 275 / 365
    ''' ≈ 0.753.
    ''' </summary>
    Public Shared Function CalcularProrrata(ByVal anyo As Integer, ByVal userId As Integer) As Double
        Dim FechaInicioAnyo As Date
        Dim FechaFinAnyo As Date
        Dim FechaAltaUser As Date
        Dim FechaBajaUser As Date
        Dim nDiasUser As Integer
        Dim nDiasAnyo As Integer = 365
        Dim SQL As String
        Dim rdoDatos As DataTable

        FechaInicioAnyo = New Date(anyo, 1, 1)
        FechaFinAnyo = New Date(anyo, 12, 31)

        If Date.IsLeapYear(anyo) Then
            nDiasAnyo = nDiasAnyo + 1
        End If

        SQL = "SELECT * FROM TB_USER"
        SQL = SQL & " WHERE nUserIdn = " & userId
        ' The user is read from the Biostar connection; with no matching row, Rows(0) throws.
        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.Biostar)

        ' The reader's catalog (Suprema) keeps the dates as seconds since 1970.
        FechaAltaUser = If(ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema, New Date(1970, 1, 1).AddSeconds(rdoDatos.Rows(0).Item("nStartDate")), Convert.ToDateTime(rdoDatos.Rows(0).Item("nStartDate")))
        ' A start before the year counts from day one of the year.
        If FechaAltaUser.CompareTo(FechaInicioAnyo) < 0 Then
            FechaAltaUser = FechaInicioAnyo
        End If

        ' A NULL end date means the user is still active, so the count runs to the last day of the
        ' year.
        If IsDBNull(rdoDatos.Rows(0).Item("nEndDate")) Then
            FechaBajaUser = FechaFinAnyo
        Else
            FechaBajaUser = If(ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema, New Date(1970, 1, 1).AddSeconds(rdoDatos.Rows(0).Item("nEndDate")), Convert.ToDateTime(rdoDatos.Rows(0).Item("nEndDate")))
            If FechaBajaUser.CompareTo(FechaFinAnyo) > 0 Then
                FechaBajaUser = FechaFinAnyo
            End If
        End If

        ' DayOfYear is used on both clamped dates, so the subtraction is only meaningful while
        ' both fall in the same calendar year; +1 makes the range inclusive.
        nDiasUser = FechaBajaUser.DayOfYear - FechaAltaUser.DayOfYear + 1

        ' Integer / Integer with / yields a Double in VB, so the fraction is not truncated.
        Return nDiasUser / nDiasAnyo
    End Function

    ''' <summary>
    ''' Picks the yearly vacation allowance for the user: the department calendar if one exists for
    ''' that year, otherwise the general calendar, otherwise 30 days.
    ''' </summary>
    Public Shared Function ObtenerDiasVacacionesUser(ByVal anyo As Integer, ByVal userId As Integer) As Integer
        Dim iDeptId As Integer
        Dim rdoDatos As DataTable
        Dim nDiasVacUser As Integer

        ' ObtenerDepartamentoUsuario returns a String, which is converted implicitly to Integer
        ' here.
        iDeptId = Usuarios.ObtenerDepartamentoUsuario(userId)
        If ExisteCalendarioDept(anyo, iDeptId) Then
            rdoDatos = cargarCalendarioDeptPorPK(anyo, iDeptId)
            nDiasVacUser = rdoDatos.Rows(0).Item("nDiasVac")
        ElseIf ExisteCalendarioAño(anyo) Then
            rdoDatos = cargarCalendarioGeneralPorPK(anyo)
            nDiasVacUser = rdoDatos.Rows(0).Item("nDiasVac")
        Else
            ' Fallback used only when neither the department nor the general calendar exists for
            ' the year.
            nDiasVacUser = 30
        End If

        Return nDiasVacUser
    End Function

    ''' <summary>
    ''' Writes the prorated vacation days into the user's calendar row for the year, and returns
    ''' RunSQL's result.
    ''' </summary>
    Public Shared Function ActualizarProrrataVacaciones(ByVal anyo As Integer, ByVal userId As Integer) As Boolean
        Dim nProrrata As Double
        Dim SQL As String
        Dim nDiasProrrata As Integer

        nProrrata = CalcularProrrata(anyo, userId)
        ' -Int(-x) rounds up. Example: 30 days × 0.753 = 22.6, Int(-22.6) = -23, so 23 days are
        ' stored.
        nDiasProrrata = -Int(-(ObtenerDiasVacacionesUser(anyo, userId) * nProrrata))

        SQL = "UPDATE CALENDARIO_USUARIOS SET nDiasVac = " & nDiasProrrata
        SQL = SQL & " WHERE CodUsu = " & userId
        SQL = SQL & " AND Anyo = " & anyo

        Return (myADO.RunSQL(SQL, myADO.tBDLista.Biostar))
    End Function
End Class
