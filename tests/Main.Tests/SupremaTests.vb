Imports Main

''' <summary>
''' J26 Suprema mode (the reader's catalog "Biostar") and J24 the reader's program. Each test puts
''' the settings back to Biomini / keyboard at the end, as the other tests expect.
''' </summary>
Public Class SupremaTests

    ''' <summary>A new employee in the reader's catalog, its dates in seconds since 1970; returns nUserIdn.</summary>
    Private Shared Function NuevoEmpleadoLector(alta As Date, baja As Date) As Integer
        ' The name gets 10 hex characters of a new Guid, so the lookup by name below finds only
        ' this row. CInt limits the seconds to dates before early 2038.
        Dim p As New Hashtable From {{"@n", "Suprema " & Guid.NewGuid().ToString("N").Substring(0, 10)},
                                     {"@a", CInt((alta - New Date(1970, 1, 1)).TotalSeconds)}, {"@b", CInt((baja - New Date(1970, 1, 1)).TotalSeconds)}}
        myADO.RunSQL("INSERT INTO [Biostar].[dbo].TB_USER (sUserID, sUserName, nStartDate, nEndDate) VALUES (@n, @n, @a, @b)", myADO.tBDLista.CynoLin, p)
        ' The generated nUserIdn is read back by the unique name, because RunSQL reports only
        ' success.
        Return myADO.getSQL("SELECT nUserIdn FROM [Biostar].[dbo].TB_USER WHERE sUserName = @n", myADO.tBDLista.CynoLin, p).Rows(0)(0)
    End Function

    ''' <summary>The day of the test clock-ins.</summary>
    Private Shared ReadOnly Dia As New Date(2020, 3, 2)

    ''' <summary>Takes the test employee out of the reader's catalog, with its clock-ins and report rows.</summary>
    Private Shared Sub BorrarEmpleadoLector(emp As Integer)
        ' The reader's clock-ins are deleted before its user row. Then come the program's copies
        ' of them and the report rows of the test day.
        For Each sSQL In {"DELETE FROM [Biostar].[dbo].TB_EVENT_LOG WHERE nUserIdn = @u", "DELETE FROM [Biostar].[dbo].TB_USER WHERE nUserIdn = @u",
                         "DELETE FROM TB_EVENT_LOG_BIOSTAR WHERE CodUsuario = @u", "DELETE FROM TB_EVENT_LOG_INFORME WHERE CodUsuario = @u AND Fecha = @d"}
            myADO.RunSQL(sSQL, myADO.tBDLista.CynoLin, New Hashtable From {{"@u", emp}, {"@d", Dia}})
        Next
    End Sub

    Private Shared Function RutaBioStar() As String
        ' The path goes five folders up from the test output folder to the built reader program.
        ' The same full path is matched against process command lines.
        Return IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/BioStar/bin/Debug/net48/BioStar.exe"))
    End Function

    ''' <summary>Ids of the running stand-ins; under Mono they run as "mono-sgen ...BioStar.exe".</summary>
    Private Shared Function ProcesosBioStar() As List(Of Integer)
        ' This scans the numeric folders of /proc, so it needs a Linux process filesystem. A
        ' process that ends between listing and reading makes the read throw, and it is then
        ' skipped.
        Return IO.Directory.GetDirectories("/proc").Select(Function(d) IO.Path.GetFileName(d)).Where(Function(d) d.All(AddressOf Char.IsDigit)).Where(
            Function(d)
                Try
                    Return IO.File.ReadAllText("/proc/" & d & "/cmdline").Contains(RutaBioStar())
                Catch
                    Return False
                End Try
            End Function).Select(Function(d) CInt(d)).ToList()
    End Function

    <Fact>
    Public Sub J26_SupremaSoloSeAplicaSiConectaElCatalogoDelLector()
        TestBD.Conectar()
        LANG.CargarIdioma()
        Dim config As New frmConfiguracion
        Try
            ' Showing the form goes through Mensajes, so any message box it raises is answered and
            ' can't block the test.
            TestBD.Mensajes(Sub() config.Show())
            config.tbcConfig.SelectedTab = config.tbpGeneral
            config.rbSuprema.Checked = True
            config.tbRutaBiostar.Text = RutaBioStar()

            ' With a catalog that can't be reached, applying Suprema shows one error and leaves
            ' the input mode as it was.
            ConfigBD.BDBiostar = "NoExiste"
            Assert.Equal({LANG.GetTextoLang("sMsgErrorConfigBiostar")}, TestBD.Mensajes(Sub() config.btAplicarConfiguracion.PerformClick()))
            Assert.Equal(ConfigAPP.eConfigInput.BiominiTeclado, ConfigAPP.configInput)

            ' With the reachable catalog, the mode and the program path are stored with no
            ' message.
            ConfigBD.BDBiostar = "Biostar"
            Assert.Empty(TestBD.Mensajes(Sub() config.btAplicarConfiguracion.PerformClick()))
            Assert.Equal(ConfigAPP.eConfigInput.Suprema, ConfigAPP.configInput)
            Assert.Equal(RutaBioStar(), ConfigAPP.ejecutableBiostar)

            ' Going back to Biomini/keyboard locks the path box and restores the mode.
            config.rbBiominiTeclado.Checked = True
            Assert.True(config.tbRutaBiostar.ReadOnly)
            Assert.Empty(TestBD.Mensajes(Sub() config.btAplicarConfiguracion.PerformClick()))
            Assert.Equal(ConfigAPP.eConfigInput.BiominiTeclado, ConfigAPP.configInput)
        Finally
            config.Close()
            ' This restores the shared settings even when an assert failed while Suprema was set.
            TestBD.Conectar()
        End Try
    End Sub

    <Fact>
    Public Sub J26_EmpleadosDelLectorConFechasDesdeSegundosYSoloLectura()
        TestBD.Conectar()
        LANG.CargarIdioma()
        ' Known start and leave dates give the grid, the view form and the proration each a value
        ' to check.
        Dim emp As Integer = NuevoEmpleadoLector(New Date(2022, 3, 1), New Date(2031, 1, 15))
        ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema
        Try
            Dim lista As New frmUsuarios With {.MdiParent = New frmMain}
            lista.Show()
            lista.cargarGrid()
            ' Single fails if the new employee is in no row or in more than one. Cells 6 and 7
            ' hold the start and leave dates converted back from seconds.
            Dim fila = lista.dgvUsuarios.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells(0).Value) = emp)
            Assert.Equal(New Date(2022, 3, 1), fila.Cells(6).Value)
            Assert.Equal(New Date(2031, 1, 15), fila.Cells(7).Value)
            lista.Close()

            Dim vista As New frmUsuariosMod(BDInterfazLink.Modo.Vista, emp.ToString)
            vista.Show()
            Assert.Equal(New Date(2022, 3, 1), vista.dtpFechaAlta.Value.Date)
            vista.Close()

            ' The holiday proration of a calendar for this employee reads the same seconds.
            Assert.Equal(306 / 365, Calendarios.CalcularProrrata(2022, emp), 6)

            ' An employee the reader keeps with no leave date opens too.
            myADO.RunSQL("UPDATE [Biostar].[dbo].TB_USER SET nEndDate = NULL WHERE nUserIdn = @u", myADO.tBDLista.CynoLin, New Hashtable From {{"@u", emp}})
            ' A NULL leave date must not stop the form from loading, and view mode keeps the name
            ' read-only.
            Dim sinBaja As New frmUsuariosMod(BDInterfazLink.Modo.Vista, emp.ToString)
            sinBaja.Show()
            Assert.Equal(New Date(2022, 3, 1), sinBaja.dtpFechaAlta.Value.Date)
            Assert.True(sinBaja.tbNombre.ReadOnly)
            ' Closing goes through Mensajes, so a message raised on close is answered.
            TestBD.Mensajes(Sub() sinBaja.Close())
        Finally
            TestBD.Conectar()
            ' The settings are reset before cleanup, so its statements run against the test
            ' catalogs.
            BorrarEmpleadoLector(emp)
        End Try
    End Sub

    <Fact>
    Public Sub J26_ImportaConBSLosMarcajesDelLectorYCalculaSusHoras()
        TestBD.Conectar()
        LANG.CargarIdioma()
        Dim emp As Integer = NuevoEmpleadoLector(New Date(2020, 1, 1), New Date(2030, 1, 1))
        ' Two clock-ins from reader 1 on the test day, at 8:00 and 17:30.
        For Each h In {8.0, 17.5}
            myADO.RunSQL("INSERT INTO [Biostar].[dbo].TB_EVENT_LOG (nUserIdn, fecha, nReaderIdn) VALUES (@u, @f, 1)", myADO.tBDLista.CynoLin,
                         New Hashtable From {{"@u", emp}, {"@f", Dia.AddHours(h)}})
        Next
        ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema
        Try
            ' The range covers the whole test day, up to 23:59:59.
            ControlPresencia.ImportarMarcajes(Dia, Dia.AddDays(1).AddSeconds(-1))
            ' The imported rows are filtered to this employee and sorted by time, so the first
            ' must be the entry and the second the exit.
            Dim marcajes = ControlPresencia.CargarGridTB_EVENT_LOG().Select("codusuario = " & emp, "fecha")
            Assert.Equal({"08:00 Entrada", "17:30 Salida"}, marcajes.Select(Function(r) CDate(r("fecha")).ToString("HH:mm ") & r("TipoMarcaje")).ToArray())
            Assert.StartsWith("Suprema ", marcajes(0)("sUserName"))

            Dim informe = ControlPresencia.CargarGridInforme(emp.ToString, "0", Dia, Dia).Select("codusuario = " & emp)
            ' 8:00 to 17:30 is 9 h 30 min.
            Assert.Equal("9:30:00", informe.Single()("horas"))
            ' The printed report: the program's report rows with the reader's employee names.
            Dim impreso = ControlPresencia.CargarReportViewer(emp.ToString, "0", Dia, Dia, "CodUsuario = " & emp)
            ' The single printed row takes its name from the reader's catalog.
            Assert.StartsWith("Suprema ", impreso.Rows.Cast(Of DataRow).Single()("Nombre"))
        Finally
            TestBD.Conectar()
            BorrarEmpleadoLector(emp)
        End Try
    End Sub

    <Fact>
    Public Sub J24_BotonBiostarArrancaElProgramaOAvisa()
        TestBD.Conectar()
        LANG.CargarIdioma()
        ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema
        ConfigAPP.ejecutableBiostar = RutaBioStar()
        Dim principal As New frmMain
        Try
            ' ini runs inside Mensajes, so start-up messages are answered.
            TestBD.Mensajes(Sub() principal.ini())
            Assert.True(principal.tsbBiostar.Available)
            Assert.True(principal.tsbBiostar.Enabled)
            ' Processes are listed before and after the click. The one new id is the started
            ' program, which is killed at once so none is left running.
            Dim antes = ProcesosBioStar()
            Assert.Empty(TestBD.Mensajes(Sub() principal.tsbBiostar.PerformClick()))
            Dim nuevo As Integer = ProcesosBioStar().Except(antes).Single()
            Interaction.Shell("kill -9 " & nuevo, AppWinStyle.Hide, True)

            ' A path that does not exist has to show the open error instead.
            ConfigAPP.ejecutableBiostar = "/no/existe/BioStar.exe"
            Assert.Equal({LANG.GetTextoLang("sMsgErrorOpenBiostar")}, TestBD.Mensajes(Sub() principal.tsbBiostar.PerformClick()))
        Finally
            principal.Dispose()
            ' The path is cleared so that later tests don't start the program.
            ConfigAPP.ejecutableBiostar = ""
            TestBD.Conectar()
        End Try
    End Sub

End Class
