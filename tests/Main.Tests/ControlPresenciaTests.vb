Imports Main

''' <summary>
''' J12 clock-ins by hand, J13 their import from the reader, J14 the hours report and its printout,
''' J21 re-import of a range, J25 the demo clock-ins.
''' </summary>
Public Class ControlPresenciaTests

    ''' <summary>The tests' own employee (added once), with no clock-ins, reader log, report rows or calendar left.</summary>
    Private Shared Function EmpleadoDePrueba() As Integer
        ' A fixed name that only these tests use, so the employee is created once and then reused.
        Dim sql As String = "SELECT nUserIdn FROM TB_USER WHERE sUserName = 'Presencia (pruebas)'"
        If myADO.getSQL(sql, myADO.tBDLista.CynoLin).Rows.Count = 0 Then
            myADO.RunSQL("INSERT INTO TB_USER (sUserID, sUserName) VALUES ('9990', 'Presencia (pruebas)')", myADO.tBDLista.CynoLin)
        End If
        Dim emp As Integer = myADO.getSQL(sql, myADO.tBDLista.CynoLin).Rows(0)(0)
        ' Removes the employee's rows from these three tables and its calendars, so each test
        ' starts with none. The id is an Integer, so concatenating it into the SQL is plain text.
        For Each tabla In {"TB_EVENT_LOG_D2", "LECTOR_MARCAJES", "TB_EVENT_LOG_INFORME"}
            myADO.RunSQL("DELETE FROM " & tabla & " WHERE CodUsuario = " & emp, myADO.tBDLista.CynoLin)
        Next
        myADO.RunSQL("DELETE FROM CALENDARIO_USUARIOS WHERE codUsu = " & emp, myADO.tBDLista.CynoLin)
        Return emp
    End Function

    ''' <summary>Clock-ins in the reader's log, or straight in TB_EVENT_LOG_D2 (entry / exit alternating).</summary>
    Private Shared Sub Marcar(lector As Boolean, codUsuario As Integer, ParamArray fechas() As Date)
        For i = 0 To fechas.Length - 1
            ' With lector True, each date goes only into the reader's log. With lector False, it
            ' goes straight into TB_EVENT_LOG_D2 with tipo 3 and CodTipoMarcaje 1 + i Mod 2, so
            ' four dates get 1, 2, 1, 2.
            myADO.RunSQL(If(lector, "INSERT INTO LECTOR_MARCAJES (CodUsuario, Fecha, idDispositivo) VALUES (@u, @f, 10000)",
                            "INSERT INTO TB_EVENT_LOG_D2 (CodUsuario, Fecha, idDispositivo, tipo, CodTipoMarcaje) VALUES (@u, @f, 10000, 3, @t)"),
                         myADO.tBDLista.CynoLin, New Hashtable From {{"@u", codUsuario}, {"@f", fechas(i)}, {"@t", 1 + i Mod 2}})
        Next
    End Sub

    ''' <summary>The employee's clock-ins as "dd/MM/yyyy HH:mm tipo", in time order.</summary>
    Private Shared Function Marcajes(codUsuario As Integer) As String()
        Dim dt As DataTable = myADO.getSQL("SELECT Fecha, CodTipoMarcaje FROM TB_EVENT_LOG_D2 WHERE CodUsuario = @u ORDER BY Fecha",
                                           myADO.tBDLista.CynoLin, New Hashtable From {{"@u", codUsuario}})
        ' The date part is 10 characters plus a space, which lets callers cut it off with
        ' Substring(11).
        Return dt.Rows.Cast(Of DataRow).Select(Function(r) CDate(r(0)).ToString("dd/MM/yyyy HH:mm ") & CStr(r(1))).ToArray()
    End Function

    ''' <summary>Opens Attendance inside the main window, as its section button does.</summary>
    Private Shared Function AbrirPresencia() As frmControlPresencia
        Dim principal As New frmMain
        ' Any message boxes raised while the main window opens are captured and dropped.
        TestBD.Mensajes(Sub() principal.Show())
        principal.bShowSplashControlHorario = False
        ' The form is made a child of the main window, so disposing f.MdiParent also closes it.
        Dim f As New frmControlPresencia With {.MdiParent = principal}
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub J12_AltaEdicionYBajaDeUnMarcaje()
        TestBD.Conectar()
        LANG.CargarIdioma()
        Dim emp As Integer = EmpleadoDePrueba()

        ' Employee 0 means that none is chosen, so saving must refuse with msgSelEmp.
        Dim sinEmpleado As New frmMarcajesMod(BDInterfazLink.Modo.Nuevo, 0)
        sinEmpleado.Show()
        Assert.Equal({LANG.GetTextoLang("msgSelEmp")}, TestBD.Mensajes(Sub() sinEmpleado.btGuardar.PerformClick()))
        sinEmpleado.Close()

        Dim alta As New frmMarcajesMod(BDInterfazLink.Modo.Nuevo, emp)
        alta.Show()
        alta.dtpFecha.Value = New Date(2019, 1, 21)
        ' The hour spinner at its top is the day's last hour.
        alta.nudHora.Value = alta.nudHora.Maximum
        alta.nudMin.Value = 5
        alta.btGuardar.PerformClick()
        ' The first clock-in saved by hand gets type 1.
        Assert.Equal({"21/01/2019 23:05 1"}, Marcajes(emp))

        ' The id is passed as text to the edit form and later to BorrarRegistroPorPK.
        Dim id As String = myADO.getSQL("SELECT Id FROM TB_EVENT_LOG_D2 WHERE CodUsuario = " & emp, myADO.tBDLista.CynoLin).Rows(0)(0).ToString
        Dim edicion As New frmMarcajesMod(BDInterfazLink.Modo.Edicion, id)
        edicion.Show()
        Assert.Equal(emp, CInt(edicion.cmbUsuario.SelectedValue))
        Assert.Equal(5, CInt(edicion.nudMin.Value))
        edicion.nudMin.Value = 10
        edicion.cmbTipoMarcaje.SelectedValue = 2
        edicion.btGuardar.PerformClick()
        Assert.Equal({"21/01/2019 23:10 2"}, Marcajes(emp))

        ' The restricted role cannot delete it from Attendance's menu either.
        Dim rol As Integer = Aplicacion.Rol
        Dim f As frmControlPresencia = AbrirPresencia()
        Try
            Aplicacion.Rol = Aplicacion.roles.gestor
            f.dtpDesde.Value = #1/21/2019#
            f.cmbTrabajador.SelectedValue = emp
            f.cargarGrid()
            Assert.Equal(1, f.dgvMarcajes.Rows.Count)
            ' Any confirmation is answered Yes, yet no message appears and the row survives.
            Assert.Empty(TestBD.Mensajes(Sub() f.tsmiEliminar.PerformClick(), DialogResult.Yes))
            Assert.Equal({"21/01/2019 23:10 2"}, Marcajes(emp))
        Finally
            Aplicacion.Rol = rol
            f.MdiParent.Dispose()
        End Try

        ' Deleting from Attendance (Delete key, menu) goes through the edit form by the row's id.
        Assert.True(New frmMarcajesMod(BDInterfazLink.Modo.Edicion, id).BorrarRegistroPorPK(id, Nothing, myADO.tBDLista.Biostar))
        Assert.Empty(Marcajes(emp))
    End Sub

    <Fact>
    Public Sub J13_AbrirPresenciaImportaLoNuevoDelLectorUnaSolaVez()
        TestBD.Conectar()
        LANG.CargarIdioma()
        Dim emp As Integer = EmpleadoDePrueba()
        ' The last import is set five minutes back, so the clock-ins made three seconds ago count
        ' as new.
        Config.FechaUltimaImportacion = Now.AddMinutes(-5)
        Dim t As Date = Now.AddSeconds(-3)
        Marcar(True, emp, t, t.AddSeconds(1), t.AddSeconds(2))
        ' Offsets 0, 1 and 2 alternate the types 1, 2, 1. The strings are built from the same
        ' times, so a minute boundary between them does no harm.
        Dim esperado = {0, 1, 2}.Select(Function(s) t.AddSeconds(s).ToString("dd/MM/yyyy HH:mm ") & (1 + s Mod 2)).ToArray()

        Dim f As frmControlPresencia = AbrirPresencia()
        Assert.Equal(esperado, Marcajes(emp))
        ' Opening the window must move the last-import date up to at least the newest clock-in it
        ' brought in.
        Assert.True(Config.FechaUltimaImportacion >= t.AddSeconds(2))
        f.cmbTrabajador.SelectedValue = emp
        f.cargarGrid()
        Assert.Equal(3, f.dgvMarcajes.Rows.Count)
        f.MdiParent.Dispose()

        ' The same range again, and opening Attendance again, add nothing.
        ControlPresencia.ImportarMarcajes(t, t.AddSeconds(2))
        AbrirPresencia().MdiParent.Dispose()
        Assert.Equal(esperado, Marcajes(emp))
    End Sub

    <Fact>
    Public Sub J14_InformeDeHorasContraElCalendarioDelEmpleadoYSuImpresion()
        TestBD.Conectar()
        LANG.CargarIdioma()
        Dim emp As Integer = EmpleadoDePrueba()
        Dim sqlTurno As String = "SELECT idTurno FROM TURNOS WHERE nombre = 'Presencia (pruebas)'"
        If myADO.getSQL(sqlTurno, myADO.tBDLista.CynoLin).Rows.Count = 0 Then
            ' An 8-hour shift, created only if it is missing.
            myADO.RunSQL("INSERT INTO TURNOS (codigo, nombre, horas) VALUES ('P8', 'Presencia (pruebas)', '08:00')", myADO.tBDLista.CynoLin)
        End If
        Dim turno As Integer = myADO.getSQL(sqlTurno, myADO.tBDLista.CynoLin).Rows(0)(0)
        Dim finde As Integer = Calendarios.getIdTurnoFinSemana()
        Dim dias As New List(Of String)
        ' 2019 has 365 days. Weekends get the weekend shift and weekdays the test shift.
        For d = 0 To 364
            dias.Add(If(#1/1/2019#.AddDays(d).DayOfWeek Mod 6 = 0, finde, turno))
        Next
        myADO.RunSQL("INSERT INTO CALENDARIO_USUARIOS (codUsu, Anyo, CadLab) VALUES (@u, 2019, @c)", myADO.tBDLista.CynoLin,
                     New Hashtable From {{"@u", emp}, {"@c", String.Join(";", dias)}})
        ' Saturday 5 and Sunday 6: rest; Monday 7: 8:30 worked, 1:00 out; Tuesday 8: odd clock-ins; Wednesday 9: none.
        Marcar(False, emp, #1/7/2019 8:00#, #1/7/2019 13:00#, #1/7/2019 14:00#, #1/7/2019 17:30#)
        ' 9:00-12:00 is 3h worked and 12:00-13:00 is 1h out. The third clock-in is unpaired, so
        ' the balance is 3 - 8 = -5:00 and the day is flagged.
        Marcar(False, emp, #1/8/2019 9:00#, #1/8/2019 12:00#, #1/8/2019 13:00#)

        Dim f As frmControlPresencia = AbrirPresencia()
        f.cmbTrabajador.SelectedValue = emp
        f.dtpDesde.Value = #1/5/2019#
        f.dtpHasta.Value = #1/9/2019#
        f.btnInforme.PerformClick()
        ' The rows are sorted by the date in cell 2. Cells 8 to 12 read worked, out, balance,
        ' incidence flag and incidence text. Only the three weekdays have rows.
        Dim filas = f.dgvMarcajes.Rows.Cast(Of DataGridViewRow).OrderBy(Function(r) CDate(r.Cells(2).Value)).Select(Function(r) String.Join(" ", {8, 9, 10, 11, 12}.Select(Function(c) r.Cells(c).Value.ToString))).ToArray()
        Assert.Equal({"8:30:00 1:00:00 +0:30:00 False ",
                      "3:00:00 1:00:00 -5:00:00 True " & LANG.GetTextoLang("sIncMarcajesImpares"),
                      "0:00:00 0:00:00 -8:00:00 True " & LANG.GetTextoLang("sIncSinMarcajes")}, filas)
        Assert.Equal(System.Drawing.Color.Red, f.dgvMarcajes.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(10).Value = "-8:00:00").Cells(10).Style.ForeColor)
        ' The totals are 8:30 + 3:00 = 11:30 worked and 1:00 + 1:00 = 2:00 out. The balance is
        ' 0:30 - 5:00 - 8:00 = -12:30, shown on screen with a space after the sign.
        Assert.Equal({"11:30:00", "2:00:00", "- 12:30:00"}, {f.tbTotalHoras.Text, f.tbTotalFuera.Text, f.tbTotalSaldo.Text})

        f.btnImprimir.PerformClick()
        Dim informe As DataGridView = f.ReportViewer1.Grid
        Assert.Equal("", f.ReportViewer1.Mensaje.Text)
        Assert.Equal(3, informe.Rows.Count)
        ' The printout's first row carries the same totals, but its balance has no space after the
        ' sign.
        Assert.Equal({"11:30:00", "2:00:00", "-12:30:00"}, {10, 11, 12}.Select(Function(c) informe.Rows(0).Cells(c).Value.ToString))
        f.MdiParent.Dispose()
    End Sub

    <Fact>
    Public Sub J21_ReimportarUnRangoDejaLosMarcajesDelLector()
        TestBD.Conectar()
        Dim emp As Integer = EmpleadoDePrueba()
        Marcar(True, emp, #1/14/2019 8:00#, #1/14/2019 15:00#)
        ' A clock-in made by hand, which is not in the reader's log.
        Marcar(False, emp, #1/14/2019 8:05#)

        ' Settings > Attendance: the range is deleted, then imported again.
        ControlPresencia.EliminarMarcajes(#1/14/2019#, #1/14/2019 23:59:59#)
        ControlPresencia.ImportarMarcajes(#1/14/2019#, #1/14/2019 23:59:59#)
        ' Only the reader's two clock-ins come back, with alternating types. The hand-made 8:05 is
        ' gone.
        Assert.Equal({"14/01/2019 08:00 1", "14/01/2019 15:00 2"}, Marcajes(emp))
    End Sub

    <Fact>
    Public Sub J25_LosMarcajesDeDemoSeCreanUnaVez()
        TestBD.Conectar("CynoLin_Demo")
        Dim empDemo As Integer = Usuarios.CargarUsuarioDemo().Rows(0)("nUserIdn")
        ' Goes back from yesterday to the last weekday.
        Dim ayer As Date = Today.AddDays(-1)
        While ayer.DayOfWeek = DayOfWeek.Saturday Or ayer.DayOfWeek = DayOfWeek.Sunday
            ayer = ayer.AddDays(-1)
        End While
        ' Removes the demo employee's clock-ins on that day, so the call below has to create them.
        myADO.RunSQL("DELETE FROM TB_EVENT_LOG_D2 WHERE CodUsuario = @u AND Fecha >= @d AND Fecha < @d2", myADO.tBDLista.CynoLin,
                     New Hashtable From {{"@u", empDemo}, {"@d", ayer}, {"@d2", ayer.AddDays(1)}})
        ' Also on a machine whose own date format the server does not read (Hungarian: 2026. 12. 05.).
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("hu-HU")
        Try
            Demo.CrearMarcajesDemo()
        Finally
            ' The culture is per-thread shared state and is restored even if the call fails.
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
        ' A function, so that every call queries the database again. Substring(11) drops
        ' "dd/MM/yyyy " and leaves "HH:mm tipo".
        Dim dia = Function() Marcajes(empDemo).Where(Function(m) m.StartsWith(ayer.ToString("dd/MM/yyyy"))).Select(Function(m) m.Substring(11))
        Dim esperado = {"08:00 1", "09:15 2", "09:30 1", "14:10 2", "15:15 1", "17:40 2"}
        Assert.Equal(esperado, dia())
        ' A second run must find the day already filled and add nothing.
        Demo.CrearMarcajesDemo()
        Assert.Equal(esperado, dia())
    End Sub

End Class
