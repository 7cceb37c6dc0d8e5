''' <summary>
''' J2 log in, J3 trial and licence, J18 administrator accounts.
''' </summary>
Public Class LoginTests
    Implements IDisposable

    ' The role and the trial settings a test found are put back when it ends.
    Private ReadOnly rolPrevio As Integer = Aplicacion.Rol
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test and disposes it afterwards, so the
    ''' role and these three settings are captured as each test finds them, before the test changes
    ''' anything.
    ''' </summary>
    Private ReadOnly clavePrevia() As String = {Global.Main.My.Settings.Key, Global.Main.My.Settings.KeyDate, Global.Main.My.Settings.ContraKey}

    ''' <summary>
    ''' Puts back only what the fields captured. Settings a test saved with Save stay saved; only
    ''' the in-memory values are restored here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Aplicacion.Rol = rolPrevio
        ' The indexes follow the array order in the field: 0 is Key, 1 is KeyDate, 2 is ContraKey.
        ' Reordering either side would swap settings on restore.
        Global.Main.My.Settings.Key = clavePrevia(0)
        Global.Main.My.Settings.KeyDate = clavePrevia(1)
        Global.Main.My.Settings.ContraKey = clavePrevia(2)
    End Sub

    ''' <summary>LANG texts (the sMsg codes) and literal parts joined with spaces, as the code builds its messages.</summary>
    Private Shared Function Texto(ParamArray partes() As String) As String
        ' Each part that starts with "sMsg" is replaced by its LANG text, and any other part is
        ' kept as written. For example, Texto("sMsgDemo", "30", "sMsgDia") gives the sMsgDemo
        ' text, then " 30 ", then the sMsgDia text. A literal that happened to start with "sMsg"
        ' would also be looked up.
        Return String.Join(" ", partes.Select(Function(p) If(p.StartsWith("sMsg"), LANG.GetTextoLang(p), p)))
    End Function

    <Fact>
    Public Sub J2_LoginRechazaLaContraseñaErroneaYAbreConLaCorrecta()
        TestBD.Conectar()
        Dim login As New frmLogin
        login.Show()
        login.tbIdUsuario.Text = "admin"
        login.tbPassword.Text = "nimda"
        ' With the wrong password, exactly one message is shown, the sMsgLogin text, and the login
        ' window stays visible.
        Dim avisos = Mensajes(Sub() login.btnLogin.PerformClick())
        Assert.Equal({Texto("sMsgLogin")}, avisos)
        Assert.True(login.Visible)

        login.tbPassword.Text = "admin"
        ' The main windows already open are taken before the correct login. This lets the Except
        ' below find the single frmMain this click opened, even if another test left one open.
        ' Single fails on zero new windows or on more than one.
        Dim abiertas = Application.OpenForms.OfType(Of frmMain)().ToList()
        Mensajes(Sub() login.btnLogin.PerformClick())
        Assert.False(login.Visible)
        ' Aplicacion.Rol is held as an Integer, so it is cast to the enum to compare it with
        ' roles.administrador.
        Assert.Equal(Aplicacion.roles.administrador, CType(Aplicacion.Rol, Aplicacion.roles))
        Assert.Equal("admin", Aplicacion.usuarioSesion)
        ' SeccionesTests.J17_J20 switches admin to EN and then sets both the stored language and
        ' LangApp back to ES, which this assertion relies on.
        Assert.Equal("ES", LANG.LangApp)

        Dim principal As Form = Application.OpenForms.OfType(Of frmMain)().Except(abiertas).Single()
        ' Closing the main window asks first; Yes lets it close.
        Mensajes(Sub() principal.Close(), DialogResult.Yes)
        login.Close()
    End Sub

    <Fact>
    Public Sub J3_PruebaGuardaClaveYFechaCuentaLosDiasYRechazaContraclaveInvalida()
        TestBD.Conectar()
        LANG.CargarIdioma()
        ' Emptying Key, KeyDate and ContraKey makes the program look never registered, so the next
        ' check starts a fresh trial.
        Global.Main.My.Settings.Key = ""
        Global.Main.My.Settings.KeyDate = ""
        Global.Main.My.Settings.ContraKey = ""
        Dim principal As New frmMain

        ' Unlicensed, comprobarRegistroApp(True) returns False. On this first call it writes a new
        ' Key and KeyDate and reports the full 30 days.
        Dim avisos = Mensajes(Sub() Assert.False(principal.comprobarRegistroApp(True)))
        Assert.Equal({Texto("sMsgDemo", "30", "sMsgDia")}, avisos)
        Assert.Equal(25, Global.Main.My.Settings.Key.Length)
        ' StartsWith is used because the decrypted KeyDate holds a full Date.ToString, with the
        ' time after the date.
        Assert.StartsWith(Now.ToString("dd/MM/yyyy"), mdlEncrypt.decryptclue(Global.Main.My.Settings.KeyDate, "pkji"))

        ' Ten days into the trial.
        Global.Main.My.Settings.KeyDate = mdlEncrypt.cryptclue(Now.AddDays(-10).ToString, "pkji")
        ' With the start set ten days back, the remaining days come out as 30 - 10 = 20.
        avisos = Mensajes(Sub() Assert.False(principal.comprobarRegistroApp(True)))
        Assert.Equal({Texto("sMsgDiasRestantesApp", "20", "sMsgDia")}, avisos)

        Dim licencia As New frmLicencia(False)
        licencia.Show()
        ' The 25-character key is shown as five groups of five separated by hyphens, 29 characters
        ' in all.
        Assert.Matches("^.{5}(-.{5}){4}$", licencia.tbClave.Text)
        licencia.tbContraclave1.Text = "12345"
        licencia.tbContraclave2.Text = "12345"
        licencia.tbContraclave3.Text = "12345"
        ' A four-character group is refused on format (sMsgContraclaveFormInv) before any validity
        ' check.
        licencia.tbContraclave4.Text = "1234"
        licencia.tbContraclave5.Text = "12345"
        Assert.Equal({Texto("sMsgContraclaveFormInv")}, Mensajes(Sub() licencia.btValidarContraclave.PerformClick()))
        licencia.tbContraclave4.Text = "12345"
        ' Five well-formed groups that do not match give sMsgContraclaveInvalida, and ContraKey
        ' stays empty.
        Assert.Equal({Texto("sMsgContraclaveInvalida")}, Mensajes(Sub() licencia.btValidarContraclave.PerformClick()))
        Assert.Equal("", Global.Main.My.Settings.ContraKey)
        licencia.Close()
        principal.Dispose()
    End Sub

    <Fact>
    Public Sub J3_FechaDeInicioDeLosDias01a09SobreviveAGuardarYReleer()
        ' The date has a day of the month below 10, which the name says must survive. The
        ' encrypted text must come back byte for byte after the settings store writes and rereads
        ' it.
        Dim clave As String = mdlEncrypt.cryptclue(New Date(2026, 12, 5, 9, 7, 3).ToString, "pkji")
        Global.Main.My.Settings.KeyDate = clave
        Global.Main.My.Settings.Save()
        ' Reload discards the in-memory value and rereads the saved one, so the equality shows the
        ' stored text itself round-trips.
        Global.Main.My.Settings.Reload()
        Assert.Equal(clave, Global.Main.My.Settings.KeyDate)
    End Sub

    <Fact>
    Public Sub J3_PruebaTerminadaCierraLaAplicacionSinPreguntar()
        TestBD.Conectar()
        LANG.CargarIdioma()
        Global.Main.My.Settings.Key = mdlEncrypt.GenerarClave()
        ' Starting the trial 35 days back puts it past its 30 days. With a key present and no
        ' ContraKey, it counts as a finished trial.
        Global.Main.My.Settings.KeyDate = mdlEncrypt.cryptclue(Now.AddDays(-35).ToString, "pkji")
        Global.Main.My.Settings.ContraKey = ""
        ' The My.Forms default instance is used instead of New, so this is the same frmLogin
        ' instance that the program's own code reaches through My.Forms.
        Dim login As frmLogin = Global.Main.My.Forms.frmLogin
        login.Show()
        login.tbIdUsuario.Text = "admin"
        login.tbPassword.Text = "admin"
        ' The licence form is closed as soon as it shows; its question is answered OK.
        Dim avisos As List(Of String)
        ' This is a Windows Forms timer, so its Tick is raised by whatever message loop is
        ' running, including a modal dialog's. Stopping before Close makes it act only once.
        Using reloj As New Timer With {.Interval = 100}
            AddHandler reloj.Tick, Sub()
                                       Dim licencia = Application.OpenForms.OfType(Of frmLicencia)().FirstOrDefault(Function(f) f.Visible)
                                       If licencia Is Nothing Then Exit Sub
                                       reloj.Stop()
                                       licencia.Close()
                                   End Sub
            reloj.Start()
            avisos = Mensajes(Sub()
                                  login.btnLogin.PerformClick()
                                  ' DoEvents lets pending timer ticks and close messages run
                                  ' before Mensajes returns.
                                  Application.DoEvents()
                              End Sub)
        End Using
        ' The only message is sMsgFinDemo, with no closing question. No main window is left open,
        ' and the login form has been disposed.
        Assert.Equal({Texto("sMsgFinDemo")}, avisos)
        Assert.Empty(Application.OpenForms.OfType(Of frmMain)())
        Assert.True(login.IsDisposed)
    End Sub

    <Fact>
    Public Sub J18_AltaModificacionYBajaDeAdministradores()
        TestBD.Conectar()
        LANG.CargarIdioma()
        ' Administrator accounts are managed by the administrator.
        Aplicacion.Rol = Aplicacion.roles.administrador
        ' A time stamp keeps the name unique between runs; for example, 14:03:27.045 gives
        ' "prueba140327045".
        Dim usuario As String = "prueba" & Now.ToString("HHmmssfff")

        Dim alta As New frmAdministracionMod(BDInterfazLink.Modo.Nuevo)
        alta.Show()
        alta.tbPK.Text = usuario
        alta.tbPassword.Text = "uno"
        alta.tbPassword2.Text = "dos"
        ' Mismatched passwords are refused with sMsgPassword before anything is saved.
        Assert.Equal({Texto("sMsgPassword")}, Mensajes(Sub() alta.btOK.PerformClick()))
        alta.tbPassword2.Text = "uno"
        ' Index 2 of the level list is the gestor role, as the cargarRol check below and the edit
        ' form's reopened index both confirm.
        alta.cmbNivelAdmin.SelectedIndex = 2
        Assert.Equal({Texto("sMsgRegAdd")}, Mensajes(Sub() alta.btOK.PerformClick()))
        ' ComprobarLoginPass is given the getMD5 form of the password, so the stored password is
        ' compared in that hashed form.
        Assert.True(Admin.ComprobarLoginPass(usuario, Admin.getMD5("uno")))
        Assert.Equal(Aplicacion.roles.gestor, CType(Admin.cargarRol(usuario), Aplicacion.roles))
        ' A new account gets the language ES.
        Assert.Equal("ES", Idioma.cargarIdiomaUsuario(usuario))

        Dim modificacion As New frmAdministracionMod(BDInterfazLink.Modo.Edicion, usuario)
        modificacion.Show()
        ' A Gestor account opens as Gestor and stays one when only its password changes.
        Assert.Equal(2, modificacion.cmbNivelAdmin.SelectedIndex)
        modificacion.tbPassword.Text = "nueva"
        modificacion.tbPassword2.Text = "nueva"
        Assert.Equal({Texto("sMsgRegAct")}, Mensajes(Sub() modificacion.btOK.PerformClick()))
        Assert.True(Admin.ComprobarLoginPass(usuario, Admin.getMD5("nueva")))
        Assert.Equal(Aplicacion.roles.gestor, CType(Admin.cargarRol(usuario), Aplicacion.roles))

        Dim config As New frmConfiguracion
        Mensajes(Sub() config.Show())
        config.tbcConfig.SelectedTab = config.tbpCuentasAdmin
        Application.DoEvents()
        ' Column 0 stays visible; it holds the account id that fila matches on.
        Assert.False(config.dgvAdmin.Columns(1).Visible)
        Assert.False(config.dgvAdmin.Columns(3).Visible)
        ' Single throws if no row, or more than one row, carries the id, which fails the test.
        Dim fila = Function(id As String) config.dgvAdmin.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).Value) = id)

        config.dgvAdmin.CurrentCell = fila("admin").Cells(0)
        ' The admin account itself cannot be deleted.
        Assert.Equal({Texto("sMsgNoBorrarAdmin")}, Mensajes(Sub() config.btBorrar.PerformClick()))

        config.dgvAdmin.CurrentCell = fila(usuario).Cells(0)
        ' The focus is moved to the button as a real click would move it, before PerformClick,
        ' which does not move it.
        config.btBorrar.Focus()
        ' The question names the account followed by "?". The checks after it show the account was
        ' deleted, while admin still logs in with its own password.
        Assert.Equal({Texto("sMsgBorrar", usuario & "?")}, Mensajes(Sub() config.btBorrar.PerformClick()))
        Assert.False(Admin.ComprobarLoginPass(usuario, Admin.getMD5("nueva")))
        Assert.True(Admin.ComprobarLoginPass("admin", Admin.getMD5("admin")))
        ' Deleting the account also removes its language entry.
        Assert.False(Idioma.existeUsuario(usuario))
        config.Close()
    End Sub

End Class
