Imports System.IO
Imports Main

''' <summary>
''' J10 year calendars (frmCalendarioMod, the procedures behind frmCalendario's grid) and J11 the
''' calendar report (frmCalendariosRpt). Years 2032-2034 are kept for these tests.
''' </summary>
Public Class CalendariosTests

    ''' <summary>
    ''' Database list entry passed to every myADO call in these tests.
    ''' </summary>
    Private Shared ReadOnly CynoLin As myADO.tBDLista = myADO.tBDLista.CynoLin

    ''' <summary>
    ''' Returns the first column of the first row of the query. A query that finds no rows throws on
    ''' Rows(0).
    ''' </summary>
    Private Shared Function Valor(sql As String, params As Hashtable) As Object
        Return myADO.getSQL(sql, CynoLin, params).Rows(0)(0)
    End Function

    ''' <summary>A department and an employee of it who starts on the date given; returns their ids.</summary>
    Private Shared Function AltaEmpleado(nombre As String, alta As Date) As Integer()
        ' One hashtable serves both inserts and both lookups, and @n is the department name, the
        ' user id and the user name at once. The name must therefore be unique, which is why
        ' callers append the time to it.
        Dim p As New Hashtable From {{"@n", nombre}, {"@a", alta}}
        myADO.RunSQL("INSERT INTO TB_USER_DEPT (sName) VALUES (@n)", CynoLin, p)
        ' The insert returns no id, so the department is found again by its name.
        Dim dept As Integer = Valor("SELECT nDepartmentIdn FROM TB_USER_DEPT WHERE sName = @n", p)
        p.Add("@d", dept)
        myADO.RunSQL("INSERT INTO TB_USER (sUserID, sUserName, nDepartmentIdn, nStartDate) VALUES (@n, @n, @d, @a)", CynoLin, p)
        ' Returns {department id, user id}. Borrar and the tests read them as ids(0) and ids(1).
        Return {dept, Valor("SELECT nUserIdn FROM TB_USER WHERE sUserID = @n", p)}
    End Function

    ''' <summary>
    ''' Removes the year's company, department and employee calendars through the form's own delete,
    ''' passing -1 for the ids that the level does not use. It then removes the user before its
    ''' department.
    ''' </summary>
    Private Shared Sub Borrar(anyo As Integer, ids As Integer())
        Dim f As New frmCalendarioMod(BDInterfazLink.Modo.Nuevo)
        f.borrarRegistro(anyo, -1, -1, Departamentos.Nivel.EMPRESA)
        f.borrarRegistro(anyo, ids(0), -1, Departamentos.Nivel.DEPARTAMENTO)
        f.borrarRegistro(anyo, -1, ids(1), Departamentos.Nivel.USUARIO)
        myADO.RunSQL("DELETE FROM TB_USER WHERE nUserIdn = @u", CynoLin, New Hashtable From {{"@u", ids(1)}})
        myADO.RunSQL("DELETE FROM TB_USER_DEPT WHERE nDepartmentIdn = @d", CynoLin, New Hashtable From {{"@d", ids(0)}})
    End Sub

    ''' <summary>Opens the dialog as the callers do; the caller closes it.</summary>
    Private Shared Function Abrir(modo As BDInterfazLink.Modo, id As Integer, anyo As Integer, nivel As Integer) As frmCalendarioMod
        Dim f As New frmCalendarioMod(modo, id, anyo, nivel)
        ' The form is shown so that its load runs and its fields and grids are filled before the
        ' test reads them.
        f.Show()
        Return f
    End Function

    Private Shared Sub Guardar(f As frmCalendarioMod, mensaje As String)
        ' Clicking OK must raise exactly one message, the text of the given key in the loaded
        ' language.
        Assert.Equal({LANG.GetTextoLang(mensaje)}, TestBD.Mensajes(Sub() f.btOK.PerformClick()))
        Assert.Equal(DialogResult.OK, f.DialogResult)
        f.Close()
    End Sub

    <Fact>
    Public Sub J10_CrearEditarVerYBorrarCalendarios()
        TestBD.Conectar()
        LANG.CargarIdioma()
        ' A start date of 1 July 2033 makes the employee's 2033 holidays prorated, as checked
        ' further down.
        Dim ids As Integer() = AltaEmpleado("Cal J10 " & Now.ToString("HHmmssfff"), #7/1/2033#)
        Try
            ' A leap year has 366 days.
            Dim bisiesto As frmCalendarioMod = Abrir(BDInterfazLink.Modo.Nuevo, -1, 2032, Departamentos.Nivel.EMPRESA)
            ' tbCadLab holds one shift id per day, joined by ';', so its day count is the number
            ' of pieces.
            Assert.Equal(366, bisiesto.tbCadLab.Text.Split(";"c).Length)
            bisiesto.Close()

            ' New company calendar: L on weekdays, FS on weekends; the holiday shift on 3 and 4 January (Monday, Tuesday).
            Dim empresa As frmCalendarioMod = Abrir(BDInterfazLink.Modo.Nuevo, -1, 2033, Departamentos.Nivel.EMPRESA)
            Dim dias As String() = empresa.tbCadLab.Text.Split(";"c)
            Assert.Equal(365, dias.Length)
            For d As Integer = 0 To 364
                ' Only Sunday (0) and Saturday (6) give 0 for Mod 6.
                Dim finde As Boolean = #1/1/2033#.AddDays(d).DayOfWeek Mod 6 = 0
                Assert.Equal(If(finde, Calendarios.getIdTurnoFinSemana(), Calendarios.getIdTurnoLaboral()), CInt(dias(d)))
            Next
            Assert.Equal("30", empresa.tbDiasVac.Text)
            ' The holiday row (especial "V") becomes the current shift, and btAsignar stamps it on
            ' the selected day cells.
            empresa.dgvTurnos.CurrentCell = empresa.dgvTurnos.Rows.Cast(Of DataGridViewRow).First(Function(r) r.DataBoundItem("especial").ToString = "V").Cells(1)
            empresa.dgvCalendario.ClearSelection()
            empresa.dgvCalendario(2, 0).Selected = True
            empresa.dgvCalendario(3, 0).Selected = True
            empresa.btAsignar.PerformClick()
            Assert.Equal("V", empresa.dgvCalendario(3, 0).Value)
            ' Two days of holidays assigned out of 30 gives 2 taken and 30 - 2 = 28 pending.
            Assert.Equal({"2", "28"}, {empresa.tbDiasVacDisfrutadas.Text, empresa.tbDiasVacPendientes.Text})
            Guardar(empresa, "sMsgRegAdd")

            Dim idGeneral As Integer = Calendarios.getIdCalendarioGeneral(2033)
            Assert.True(Calendarios.existeCalendarioTurno(Calendarios.getIdTurnoVacaciones(), Departamentos.Nivel.EMPRESA, idGeneral))

            ' The grid: the company with its holidays, the department and employee without a calendar yet (PK2 NULL).
            Dim grid As DataTable = Calendarios.CargarGridCalendarios(CynoLin, 2033, ids(0), -1)
            Assert.Equal({"2033", "2", "28", "2033", "0"}, {grid.Rows(0)("Calendario"), grid.Rows(0)("VacDisfrutadas"), grid.Rows(0)("VacPendientes"), grid.Rows(0)("PK2"), grid.Rows(0)("Nivel")}.Select(Function(v) v.ToString))
            Assert.Equal({"1", "2"}, grid.Rows.Cast(Of DataRow).Skip(1).Select(Function(r) r("Nivel").ToString))
            Assert.True(grid.Rows.Cast(Of DataRow).Skip(1).All(Function(r) IsDBNull(r("PK2"))))

            ' Edit keeps the days and saves the comment; the restricted role's view is read-only.
            Dim edicion As frmCalendarioMod = Abrir(BDInterfazLink.Modo.Edicion, -1, 2033, Departamentos.Nivel.EMPRESA)
            Assert.Equal("V", edicion.dgvCalendario(2, 0).Value)
            edicion.tbComentario.Text = "Convenio"
            ' The hours are typed with a comma as the decimal separator and must be stored as
            ' 1750.5.
            edicion.tbHorasConv.Text = "1750,5"
            Guardar(edicion, "sMsgRegAct")
            Dim vista As frmCalendarioMod = Abrir(BDInterfazLink.Modo.Vista, -1, 2033, Departamentos.Nivel.EMPRESA)
            Assert.Equal({"Convenio", "2"}, {vista.tbComentario.Text, vista.tbDiasVacDisfrutadas.Text})
            Assert.Equal(1750.5D, CDec(Valor("SELECT nHorasConv FROM CALENDARIO_GENERAL WHERE Anyo = 2033", Nothing)))
            Assert.True(vista.tbDiasVac.ReadOnly)
            ' Or on Booleans is False only if all three are False.
            Assert.False(vista.btOK.Enabled Or vista.btAsignar.Enabled Or vista.dgvCalendario.Enabled)
            vista.Close()

            ' Department and employee calendars; the employee's holidays are the department's prorated
            ' from 1 July: 30 * 184 / 365, rounded up.
            Guardar(Abrir(BDInterfazLink.Modo.Nuevo, ids(0), 2033, Departamentos.Nivel.DEPARTAMENTO), "sMsgRegAdd")
            ' 1 July to 31 December is 31+31+30+31+30+31 = 184 days, and 30 * 184 / 365 ≈ 15.1,
            ' which rounds up to 16, both entitled and pending.
            Guardar(Abrir(BDInterfazLink.Modo.Nuevo, ids(1), 2033, Departamentos.Nivel.USUARIO), "sMsgRegAdd")
            Dim empleado As DataTable = Calendarios.cargarCalendarioUserPorPK(2033, ids(1))
            Assert.Equal({16, 16}, {CInt(empleado.Rows(0)("nDiasVac")), CInt(empleado.Rows(0)("nDiasVacPendientes"))})

            ' Deleting the employee's calendar takes its CALENDARIO_TURNO rows with it.
            Dim idUser As Integer = Calendarios.getIdCalendarioUser(ids(1), 2033)
            Call New frmCalendarioMod(BDInterfazLink.Modo.Nuevo).borrarRegistro(2033, -1, ids(1), Departamentos.Nivel.USUARIO)
            Assert.False(Calendarios.ExisteCalendarioUser(2033, ids(1)))
            ' Nivel 2 is the employee level, as in the grid above.
            Assert.Equal(0L, CLng(Valor("SELECT count(*) FROM CALENDARIO_TURNO WHERE nivel = 2 AND id = @id", New Hashtable From {{"@id", idUser}})))
            ' Deleting the employee's calendar leaves the department's in place.
            Assert.True(Calendarios.ExisteCalendarioDept(2033, ids(0)))
        Finally
            ' Runs even when an assert fails, so the year stays free for the next run.
            Borrar(2033, ids)
        End Try
    End Sub

    <Fact>
    Public Sub ProrrataDeUnaAltaAMitadDeAñoBisiestoYDelAñoEntero()
        TestBD.Conectar()
        Dim ids As Integer() = AltaEmpleado("Cal prorrata " & Now.ToString("HHmmssfff"), #7/1/2032#)
        Try
            ' In leap 2032, 1 July to 31 December is still 184 days, out of 366.
            Assert.Equal(184 / 366, Calendarios.CalcularProrrata(2032, ids(1)))
            ' For 2033 the employee was already employed on 1 January, so the ratio is 1.
            Assert.Equal(1.0, Calendarios.CalcularProrrata(2033, ids(1)))
        Finally
            Borrar(2032, ids)
        End Try
    End Sub

    <Fact>
    Public Sub J11_InformeDelCalendarioDeUnEmpleado()
        TestBD.Conectar()
        LANG.CargarIdioma()
        Dim nombre As String = "Cal J11 " & Now.ToString("HHmmssfff")
        ' A start date in 2020 covers all of 2034, so there is no prorating and the full 30 days
        ' apply.
        Dim ids As Integer() = AltaEmpleado(nombre, #1/1/2020#)
        Try
            Guardar(Abrir(BDInterfazLink.Modo.Nuevo, -1, 2034, Departamentos.Nivel.EMPRESA), "sMsgRegAdd")
            Guardar(Abrir(BDInterfazLink.Modo.Nuevo, ids(1), 2034, Departamentos.Nivel.USUARIO), "sMsgRegAdd")

            Dim rpt As New frmCalendariosRpt(Departamentos.Nivel.USUARIO)
            rpt.Show()
            rpt.cmbAnyo.SelectedValue = 2034
            rpt.cmbDepartamento.SelectedValue = ids(0)
            rpt.clbUsuarios.SetItemChecked(0, True)
            ' Generating must raise only the "report created" message.
            Assert.Equal({LANG.GetTextoLang("sMsgInformeCreado")}, TestBD.Mensajes(Sub() rpt.btGenerar.PerformClick()))
            rpt.Close()

            ' Sheet 1 the shift of each day (1 January 2034 is a Sunday), sheet 2 its hours.
            Dim ruta As String = Path.Combine(Aplicacion.CarpetaEjecutable, "InformesExcel", "Calendario " & nombre & " - 2034.xls")
            Using fs As New FileStream(ruta, FileMode.Open, FileAccess.Read)
                Dim libro As New NPOI.HSSF.UserModel.HSSFWorkbook(fs)
                Assert.Equal(2, libro.NumberOfSheets)
                Dim turnos As NPOI.SS.UserModel.ISheet = libro.GetSheetAt(0)
                ' On the first sheet, row 1 holds the name. In row 3, column 1 is 1 January (a
                ' Sunday, so FS) and column 2 is Monday 2 January (L). Row 16 holds the 30 holiday
                ' days.
                Assert.Equal({nombre, "FS", "L", "30"}.ToList(), {turnos.GetRow(1).GetCell(1).ToString, turnos.GetRow(3).GetCell(1).ToString, turnos.GetRow(3).GetCell(2).ToString, turnos.GetRow(16).GetCell(1).ToString}.ToList())
                Dim horasL As String = Valor("SELECT horas FROM TURNOS WHERE especial = 'L'", Nothing).ToString
                ' The same cell on the hours sheet holds the hours of the L shift.
                Assert.Equal(horasL, libro.GetSheetAt(1).GetRow(3).GetCell(2).ToString)
            End Using
            ' The file is deleted so that a later run cannot pass on an old file.
            File.Delete(ruta)
        Finally
            Borrar(2034, ids)
        End Try
    End Sub

End Class
