''' <summary>
''' J1 connect, and the T-SQL the program sends run on the local database (002_Main/sql/setup.sh).
''' </summary>
Public Class SqlServerTests

    <Fact>
    Public Sub J1_SinBaseDeDatosElDialogoListaElServidorPruebaYGuarda()
        ' Starts from the test connection settings, then changes only the password so the stored
        ' settings can't connect. The asserts at the end check that the dialog wrote back the
        ' settings that work.
        TestBD.Conectar()
        ConfigBD.Password = "otra"
        Dim servidores As New List(Of String), sMal As String = "", bOkMal As Boolean, sBien As String = "", bOkBien As Boolean, bOkOtroServidor As Boolean
        Dim nEspera As Integer
        ' The dialog is driven from this timer, whose ticks run while login.Show() brings the
        ' dialog up. Each 100 ms tick looks for the dialog and waits for its server list to fill.
        ' After 100 ticks (about 10 s) it stops waiting and goes on with whatever the list holds.
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick, Sub()
                                   Dim f As frmConfigBD = Application.OpenForms.OfType(Of frmConfigBD)().FirstOrDefault()
                                   nEspera += 1
                                   If f Is Nothing OrElse (f.cmbServidores.Items.Count = 0 AndAlso nEspera < 100) Then Return
                                   reloj.Stop()
                                   ' The list is copied before any field changes, for the
                                   ' machine-name check below.
                                   servidores.AddRange(f.cmbServidores.Items.Cast(Of String)())
                                   f.cmbServidores.Text = "127.0.0.1"
                                   f.tbUsuario.Text = "cynolin"
                                   f.tbPassword.Text = "mal"
                                   ' A wrong password has to fail the test, show the server's
                                   ' error and keep OK disabled. The right password then enables
                                   ' OK.
                                   f.btnTest.PerformClick()
                                   sMal = f.tbEstadoConexion.Text
                                   bOkMal = f.btnOK.Enabled
                                   f.tbPassword.Text = "cynolin"
                                   f.btnTest.PerformClick()
                                   sBien = f.tbEstadoConexion.Text
                                   bOkBien = f.btnOK.Enabled
                                   ' Another server has to pass the test again before OK saves it.
                                   f.cmbServidores.Text = "localhost"
                                   ' This is read before localhost is tested, because changing the
                                   ' server has to disable OK again until the new server passes.
                                   bOkOtroServidor = f.btnOK.Enabled
                                   f.btnTest.PerformClick()
                                   f.btnOK.PerformClick()
                                   ' Should OK not close it, the dialog ends here and the asserts below tell why.
                                   If f.Visible Then f.DialogResult = DialogResult.Cancel
                               End Sub
        ' The timer is started before the login form is shown, so that the first tick can find the
        ' dialog.
        reloj.Start()
        Dim login As New frmLogin
        login.Show()
        reloj.Dispose()

        ' This machine's server is a default instance: its name alone.
        Assert.Contains(Environment.MachineName, servidores)
        ' 28P01 is the SQLSTATE code for a rejected password, and the status text has to carry it.
        Assert.Contains("28P01", sMal)
        Assert.False(bOkMal)
        Assert.Equal("Conectado al servidor 127.0.0.1", sBien)
        Assert.True(bOkBien)
        Assert.False(bOkOtroServidor)
        ' Only localhost, the server that passed its own test, is saved, along with the working
        ' password. The login form then reports a connection and enables its button.
        Assert.Equal("localhost", ConfigBD.RutaBD)
        Assert.Equal("cynolin", ConfigBD.Password)
        Assert.Equal("Conectado al servidor", login.tbEstado.Text)
        Assert.True(login.btnLogin.Enabled)
        login.Close()
    End Sub

    <Fact>
    Public Sub CatalogoInexistenteNoAbre()
        TestBD.Conectar("NoExiste")
        ' An unknown catalog makes opening fail. The kept error message names the catalog in
        ' double quotes and in lowercase.
        Assert.False(myADO.AbrirConexion(myADO.tBDLista.CynoLin))
        Assert.Contains("""noexiste""", myADO.sMsgErrorConex)
    End Sub

    <Fact>
    Public Sub TSqlDevuelveLoQueDevuelveSqlServer()
        TestBD.Conectar()
        Dim bd As myADO.tBDLista = myADO.tBDLista.CynoLin
        ' The table is built with PostgreSQL types (serial, boolean, timestamp), while the
        ' statements below use T-SQL forms and expect SQL Server's results.
        Assert.True(myADO.RunSQL("DROP TABLE IF EXISTS prueba_tsql; CREATE TABLE prueba_tsql (id serial PRIMARY KEY, nombre varchar(20), horas varchar(5), fecha timestamp, segundos bigint, activo boolean, dias integer)", bd))
        Try
            ' Brackets, the dbo schema, a mixed-case column name, an unseparated date literal and
            ' 1 for a boolean all have to be accepted. The second row gives its date as
            ' day/month/year.
            Assert.True(myADO.RunSQL("INSERT INTO [prueba_tsql] ([Nombre], horas, fecha, segundos, activo) VALUES ('Ana', '8:30', '20241215 08:00:00', 86400, 1)", bd))
            Assert.True(myADO.RunSQL("INSERT INTO dbo.prueba_tsql (nombre, horas, fecha, segundos, activo) VALUES ('Luis', '15:05', '14/12/2026 8:00', 0, 0)", bd))
            Dim dt As DataTable = myADO.getSQL("DECLARE @fecha as datetime SET @fecha = '19700101'" &
                " SELECT [Nombre], LEFT(DATENAME(weekday, fecha),3) + ', ' + CONVERT(varchar, fecha, 103) + ' ' + CONVERT(varchar(5), fecha, 108) AS FechaTexto" &
                ", CONVERT(VARCHAR(5),convert(datetime, '01/01/2000 ' + horas),114), DATEADD(second, segundos, @fecha) as Alta" &
                ", CASE activo WHEN 1 THEN 'Sí' ELSE 'No' END 'Estado activo', activo" &
                " FROM [CynoLin].[dbo]. prueba_tsql ORDER BY id", bd)
            ' Worked through: 15/12/2024 was a Sunday, so 'dom'. Style 103 gives dd/mm/yyyy, and
            ' varchar(5) of style 108 keeps HH:mm. '8:30' becomes '08:30'. 86400 seconds after
            ' 1970-01-01 is 1970-01-02. The bit column comes back as a Boolean.
            Assert.Equal({"Ana", "dom, 15/12/2024 08:00", "08:30", New Date(1970, 1, 2), "Sí", True}, dt.Rows(0).ItemArray)
            ' 14/12/2026 is a Monday, so 'lun'. 0 seconds leaves 1970-01-01 unchanged, and activo
            ' 0 maps to 'No' and False.
            Assert.Equal({"Luis", "lun, 14/12/2026 08:00", "15:05", New Date(1970, 1, 1), "No", False}, dt.Rows(1).ItemArray)
            ' The quoted alias written without AS has to become the column name.
            Assert.Equal("Estado activo", dt.Columns(4).ColumnName)
            ' LEN = 4 leaves only Luis, and ISNULL returns its second argument when the first is
            ' NULL.
            Assert.Equal("Luis", myADO.getSQL("SELECT TOP 1 ISNULL(NULL, nombre) FROM prueba_tsql WHERE fecha < GETDATE() AND LEN(nombre) = 4", bd).Rows(0)(0))
            ' DCount takes the FROM part with its WHERE clause and returns the count as text.
            Assert.Equal("1", myADO.DCount("prueba_tsql WHERE activo = 1", bd))
            ' '' given to a number or bit column is 0, to a text column ''.
            Assert.True(myADO.RunSQL("UPDATE prueba_tsql SET horas = '', dias = '' WHERE nombre = 'Ana'; INSERT INTO prueba_tsql (nombre, horas, dias, activo) VALUES ('Eva', '', '', '')", bd))
            Assert.Equal({"", 0, False}, myADO.getSQL("SELECT horas, dias, activo FROM prueba_tsql WHERE nombre = 'Eva'", bd).Rows(0).ItemArray)
            Assert.Equal({"", 0}, myADO.getSQL("SELECT horas, dias FROM prueba_tsql WHERE nombre = 'Ana'", bd).Rows(0).ItemArray)
            ' An unknown column makes RunSQL return False instead of throwing.
            Assert.False(myADO.RunSQL("UPDATE prueba_tsql SET no_existe = 1", bd))
        Finally
            ' This runs even when an assert fails, so the next run starts without the table. DROP
            ' TABLE IF EXISTS above also covers a table left behind by an aborted run.
            myADO.RunSQL("DROP TABLE prueba_tsql", bd)
        End Try
    End Sub

    <Fact>
    Public Sub ProcedimientoAlmacenadoDevuelveSusFilas()
        TestBD.Conectar()
        Dim bd As myADO.tBDLista = myADO.tBDLista.CynoLin
        ' The stored procedures are PostgreSQL functions: one returns a table and one returns
        ' void.
        Assert.True(myADO.RunSQL("CREATE OR REPLACE FUNCTION prueba_sp(anyo integer, nombre text, desde timestamp) RETURNS TABLE(siguiente integer, texto text, dia timestamp)" &
                                 " LANGUAGE sql AS $$ SELECT anyo + 1, nombre || '!', desde + interval '1 day' $$;" &
                                 " CREATE OR REPLACE FUNCTION prueba_sp_void(anyo integer) RETURNS void LANGUAGE plpgsql AS $$ BEGIN END $$", bd))
        Try
            ' The procedure name and parameter keys differ in case from the function's, and the
            ' @-prefixed keys have to map onto its argument names. The date is passed as text.
            Dim dt As DataTable = myADO.ReturnDataTableStoreProcedure("Prueba_SP", New Hashtable From {{"@anyo", 2024}, {"@Nombre", "Ana"}, {"@DESDE", "20241215 00:00:00"}}, bd)
            ' The expected values are 2024 + 1, 'Ana' with '!' appended, and the start date plus
            ' one day.
            Assert.Equal({2025, "Ana!", New Date(2024, 12, 16)}, dt.Rows(0).ItemArray)
            ' A void function yields an empty table, not an error.
            Assert.Equal(0, myADO.ReturnDataTableStoreProcedure("PRUEBA_SP_VOID", New Hashtable From {{"@anyo", 1}}, bd).Rows.Count)
        Finally
            myADO.RunSQL("DROP FUNCTION prueba_sp; DROP FUNCTION prueba_sp_void", bd)
        End Try
    End Sub

End Class
