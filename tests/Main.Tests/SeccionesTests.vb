''' <summary>
''' J4 main window, J5 employees, J6 departments, J7 devices, J17 / J20 settings, J22 help, J23 about,
''' J25 demo database, J27 web links: through frmMain as the login leaves it.
''' </summary>
Public Class SeccionesTests
    Implements IDisposable

    ' Each test sets the role it runs as; the one it found is put back when it ends.
    Private ReadOnly rolPrevio As Integer = Aplicacion.Rol

    ''' <summary>
    ''' Only the role is restored here. Tests that change the language or the database put those
    ''' back themselves.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Aplicacion.Rol = rolPrevio
    End Sub

    ''' <summary>The main window as frmLogin opens it for a user of the given role (the trial notice answered).</summary>
    Private Shared Function AbrirPrincipal(rol As Aplicacion.roles, Optional catalogo As String = "CynoLin") As frmMain
        ' The catalog defaults to CynoLin; the demo test connects to CynoLin_Demo on its own.
        TestBD.Conectar(catalogo)
        LANG.CargarIdioma()
        ' Role and session user are set as frmLogin would set them, so the main window opens
        ' without going through the login.
        Aplicacion.Rol = rol
        Aplicacion.usuarioSesion = "admin"
        Dim principal As New frmMain
        ' The main window is shown inside Mensajes, so the notice it raises on showing is
        ' collected and answered instead of blocking.
        Mensajes(Sub() principal.Show())
        Return principal
    End Function

    ''' <summary>Runs the action while each modal form of type T it opens is handed to alAbrir, then closed; a failure there fails the test.</summary>
    Private Shared Sub ConDialogo(Of T As Form)(accion As Action, alAbrir As Action(Of T))
        ' Only the first failure is kept: If(fallo, ex) leaves an earlier exception in place.
        Dim fallo As Exception = Nothing
        ' The timer's ticks are dispatched by the modal loop of the dialog that accion opens. The
        ' handler therefore runs while ShowDialog is still blocking inside accion.
        Using reloj As New Timer With {.Interval = 100}
            AddHandler reloj.Tick, Sub()
                                       ' Only visible modal forms of type T are taken. A modeless
                                       ' form of the same type that is already open is ignored.
                                       Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal)
                                       If f Is Nothing Then Exit Sub
                                       ' Stopped while the dialog is handled, so a tick cannot
                                       ' re-enter while alAbrir runs its own message loops through
                                       ' Mensajes or a nested ConDialogo.
                                       reloj.Stop()
                                       Try
                                           ' An exception thrown inside Tick would escape into the
                                           ' message loop rather than the test. It is kept here
                                           ' and rethrown once accion returns.
                                           alAbrir(f)
                                       Catch ex As Exception
                                           fallo = If(fallo, ex)
                                       End Try
                                       ' If alAbrir left the dialog open, it is closed inside
                                       ' Mensajes, so a question asked on closing is answered.
                                       If f.Visible Then Mensajes(Sub() f.Close())
                                       ' A dialog that stays open fails the test; ending it through its DialogResult
                                       ' raises FormClosed, which enables again the forms ShowDialog disabled.
                                       If f.Visible Then
                                           fallo = If(fallo, New InvalidOperationException(f.Name & " does not close"))
                                           ' Setting DialogResult ends ShowDialog even when Close
                                           ' was refused, so accion can return and the failure is
                                           ' reported.
                                           f.DialogResult = DialogResult.Cancel
                                       End If
                                       ' Restarted so that a later dialog of type T opened by the
                                       ' same action is also handled.
                                       reloj.Start()
                                   End Sub
            reloj.Start()
            accion()
        End Using
        ' Rethrown after the timer is disposed, so no tick outlives this call.
        If fallo IsNot Nothing Then Throw fallo
    End Sub

    ''' <summary>A right click on a tree node, as the tree raises it; returns the enabled state of add, edit, delete.</summary>
    Private Shared Function ClicDerecho(principal As frmMain, nodo As TreeNode) As Boolean()
        ' The handler is private, so it is invoked by reflection with a right-button, one-click
        ' event at 0,0 on the given node.
        Dim manejador = GetType(frmMain).GetMethod("tvMnuIzq_NodeMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        manejador.Invoke(principal, {principal.tvMnuIzq, New TreeNodeMouseClickEventArgs(nodo, MouseButtons.Right, 1, 0, 0)})
        ' The handler may open the context menu; it is closed so it does not stay on screen. Its
        ' items keep the enabled state the handler set.
        principal.cmsArbol.Close()
        ' The first three items are add, edit and delete, in that order.
        Return principal.cmsArbol.Items.Cast(Of ToolStripItem)().Take(3).Select(Function(i) i.Enabled).ToArray()
    End Function

    ''' <summary>A click on a link or picture, whose handler is private to its form.</summary>
    Private Shared Sub Invocar(formulario As Form, manejador As String)
        ' Both sender and e are passed as Nothing, so only handlers that ignore their arguments
        ' can be called this way.
        formulario.GetType().GetMethod(manejador, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(formulario, {Nothing, Nothing})
    End Sub

    Private Shared Function Empleado(codigo As String) As DataRow
        ' Returns Nothing when no employee has the code, which lets a test assert that a deletion
        ' happened.
        Dim dt = myADO.getSQL("SELECT * FROM TB_USER WHERE sUserID = @c", myADO.tBDLista.CynoLin, New Collections.Hashtable From {{"@c", codigo}})
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
    End Function

    <Fact>
    Public Sub J4_VentanaPrincipalSeccionesArbolYSalida()
        Dim principal = AbrirPrincipal(Aplicacion.roles.administrador)
        ' The users list is opened as an MDI child of the main window.
        Assert.Same(principal, principal.fUsuarios.MdiParent)
        Assert.StartsWith(Aplicacion.APPName & " - ", principal.Text)
        Assert.Equal(LANG.GetTextoLang("tndUsuario"), principal.tvMnuIzq.Nodes(0).Text)
        Assert.Equal(LANG.GetTextoLang("lklbNuevoUsu"), principal.lklbAccion1.Text)

        ' Each section button: its tree, its first task link and its help section.
        Dim secciones = {(principal.btnMnuAccion2, "tndDispositivo", "lklbConfiguracion", Aplicacion.seccionesAyuda.dispositivos),
                         (principal.btnMnuAccion3, "tndTurno", "lklbNuevoTurno", Aplicacion.seccionesAyuda.turnos),
                         (principal.btnMnuAccion4, "tndCalendario", "lklbNuevoCal", Aplicacion.seccionesAyuda.calendario),
                         (principal.btnMnuAccion5, "tndControlPresencia", "lklbExportMarcajes", Aplicacion.seccionesAyuda.controlPresencia),
                         (principal.btnMnuAccion1, "tndUsuario", "lklbNuevoUsu", Aplicacion.seccionesAyuda.usuarios)}
        ' Calendars: with no calendar for this year the section offers to create it.
        Dim habiaCalendario As Boolean = Calendarios.ExisteCalendarioAño(Now.Year)
        ' Two dialog watchers run at once, each looking only for its own type. The outer one
        ' answers the calendar offer with OK, which creates this year's calendar if it was
        ' missing. The inner one closes the control-presence splash. A dialog that never appears
        ' is simply never handled.
        ConDialogo(Of frmCalendarioMod)(
            Sub() ConDialogo(Of frmSplashControlPresencia)(
            Sub()
                For Each s In secciones
                    ' The button list ends on Users, so the window is back in that section when
                    ' the loop finishes.
                    Mensajes(Sub() s.Item1.PerformClick())
                    Assert.Equal(LANG.GetTextoLang(s.Item2), principal.tvMnuIzq.Nodes(0).Text)
                    Assert.Equal(LANG.GetTextoLang(s.Item3), principal.lklbAccion1.Text)
                    ' seccionAyuda is held as an Integer, so the enum value is compared through
                    ' CInt.
                    Assert.Equal(CInt(s.Item4), Aplicacion.seccionAyuda)
                Next
            End Sub, Sub(f) f.Close()), Sub(f) Mensajes(Sub() f.btOK.PerformClick()))

        ' Tree menu: the root cannot be edited or deleted; an employee can.
        Assert.Equal({True, False, False}, ClicDerecho(principal, principal.tvMnuIzq.Nodes(0)))
        ' Skipped on a database with no employees, where the root has no child to check.
        If principal.tvMnuIzq.Nodes(0).Nodes.Count > 0 Then
            Assert.Equal({True, True, True}, ClicDerecho(principal, principal.tvMnuIzq.Nodes(0).Nodes(0)))
        End If
        ' Calendars: on the root only "add", and only while this year has no calendar.
        principal.btnMnuAccion4.PerformClick()
        ' OK at the start has already created this year's calendar, so even "add" is off on the
        ' root.
        Assert.Equal({False, False, False}, ClicDerecho(principal, principal.tvMnuIzq.Nodes(0)))
        ' There its "new calendar" link opens this year's company calendar.
        Assert.True(principal.lklbAccion1.Enabled)
        ' The check runs inside the handler, while the dialog opened by the link is still up.
        ConDialogo(Of frmCalendarioMod)(Sub() Invocar(principal, "lklbAccion1_LinkClicked"), Sub(f) Assert.Equal(Now.Year.ToString, f.tbAnyo.Text))
        ' Only a calendar this test created is removed, so the database is left as the test found
        ' it.
        If Not habiaCalendario Then Call New frmCalendarioMod(BDInterfazLink.Modo.Nuevo).borrarRegistro(Now.Year, -1, -1, Departamentos.Nivel.EMPRESA)

        ' Exit asks first: No keeps the window, Yes closes it.
        Assert.Equal({LANG.GetTextoLang("sMsgCerrarApp")}, Mensajes(Sub() principal.tsbSalir.PerformClick(), DialogResult.No))
        ' Answering No keeps the window open and visible.
        Assert.True(principal.Visible)
        Mensajes(Sub() principal.tsbSalir.PerformClick(), DialogResult.Yes)
        ' Answering Yes closes and disposes the window.
        Assert.True(principal.IsDisposed)
    End Sub

    <Fact>
    Public Sub J4_RolRestringidoNoCreaNiBorra()
        ' The gestor role cannot create: the "new" link is off.
        Dim principal = AbrirPrincipal(Aplicacion.roles.gestor)
        Assert.False(principal.lklbAccion1.Enabled)
        Dim nodo = principal.tvMnuIzq.Nodes(0).Nodes(0)
        ' On an employee, the gestor role can only edit, not add or delete.
        Assert.Equal({False, True, False}, ClicDerecho(principal, nodo))
        Assert.False(principal.lklbAccion3.Enabled)

        Dim dept As New frmDepartamento
        dept.Show()
        ' The Or is False only when add, edit and delete are all disabled.
        Assert.False(dept.btAnyadirDept.Enabled Or dept.btModificarDept.Enabled Or dept.btBorrarDept.Enabled)
        dept.Close()

        Dim config As New frmConfiguracion
        config.Show()
        config.tbcConfig.SelectedTab = config.tbpConexion
        ' The gestor role cannot change the connection.
        Assert.False(config.btConfig.Enabled)
        config.Close()
        Mensajes(Sub() principal.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub J5_AltaEdicionVistaYBorradoDeEmpleados()
        Dim principal = AbrirPrincipal(Aplicacion.roles.administrador)
        ' A code built from the time to hundredths, for example "14032704", so it does not repeat
        ' between runs.
        Dim codigo As String = Now.ToString("HHmmssff")
        Dim nombre As String = "Empleado " & codigo

        ' New, from the task link: name and code required; an existing code is refused.
        ConDialogo(Of frmUsuariosMod)(
            Sub() Invocar(principal, "lklbAccion1_LinkClicked"),
            Sub(alta)
                Assert.Equal({LANG.GetTextoLang("sMsgCampoNombreOblig")}, Mensajes(Sub() alta.btGuardar.PerformClick()))
                alta.tbNombre.Text = nombre
                ' The name is checked first; only once it is filled does the code give its own
                ' message.
                Assert.Equal({LANG.GetTextoLang("sMsgCampoCodigoOblig")}, Mensajes(Sub() alta.btGuardar.PerformClick()))
                ' The code box is checked when it is left (the demo employee has code 1).
                alta.mtbCodigo.Text = "1"
                ' The duplicate code is reported on validation when the box is left, not on
                ' saving. The empty tbUserId shows that the existing employee was not loaded into
                ' the form.
                Assert.Equal({LANG.GetTextoLang("sMsgCampoCodigoDuplicado")}, Mensajes(Sub() alta.ValidateChildren()))
                Assert.Equal("", alta.tbUserId.Text)
                alta.mtbCodigo.Text = codigo
                alta.ValidateChildren()
                ' With no department chosen, the box shows sMsgSinDepartamento, and the row is
                ' saved with department 0.
                Assert.Equal(LANG.GetTextoLang("sMsgSinDepartamento"), alta.cmbDepartamento.Text)
                alta.dtpFechaAlta.Value = New Date(2031, 1, 1)
                ' A click moves the focus to the button first, so the code box is not left after the save.
                alta.btGuardar.Focus()
                ' DoEvents processes the focus change, so the code box's validation finishes
                ' before the click. Otherwise it would add a second message.
                Application.DoEvents()
                Assert.Equal({LANG.GetTextoLang("sMsgRegAdd")}, Mensajes(Sub() alta.btGuardar.PerformClick()))
            End Sub)
        ' nUserIdn is the key of the employee's tree node, used to select it below.
        Dim fila = Empleado(codigo)
        Assert.Equal(nombre, fila("sUserName"))
        Assert.Equal(0, CInt(fila("nDepartmentIdn")))
        Dim id As String = fila("nUserIdn").ToString

        ' The grid (reloaded by the link) and its filter.
        principal.fUsuarios.tbFiltro.Text = codigo
        ' Single fails unless the filter leaves exactly one row; cell 2 holds the name.
        Assert.Equal(nombre, principal.fUsuarios.dgvUsuarios.Rows.Cast(Of DataGridViewRow).Single().Cells(2).Value)
        ' A bracket is looked for as typed.
        principal.fUsuarios.tbFiltro.Text = "[" & codigo
        Assert.Equal(0, principal.fUsuarios.dgvUsuarios.Rows.Count)
        ' Clearing the filter shows every employee again.
        principal.fUsuarios.tbFiltro.Text = ""

        ' Edit from the tree: a later start date prorates that year's holidays of the employee's calendar.
        Dim p As New Collections.Hashtable From {{"@id", CInt(id)}}
        ' A holiday row of 30 days is added for that year, so the edit below has something to
        ' prorate.
        myADO.RunSQL("INSERT INTO CALENDARIO_USUARIOS (codUsu, Anyo, nDiasVac) VALUES (@id, 2031, 30)", myADO.tBDLista.CynoLin, p)
        ' The right click selects the employee's node, which the tree's Edit item then acts on.
        ClicDerecho(principal, principal.tvMnuIzq.Nodes(0).Nodes(id))
        ConDialogo(Of frmUsuariosMod)(
            Sub() principal.tsmiEditarArbol.PerformClick(),
            Sub(edicion)
                Assert.Equal(CInt(BDInterfazLink.Modo.Edicion), edicion.modoForm)
                Assert.Equal(codigo, edicion.mtbCodigo.Text)
                edicion.dtpFechaAlta.Value = New Date(2031, 7, 1)
                Assert.Equal({LANG.GetTextoLang("sMsgRegAct")}, Mensajes(Sub() edicion.btGuardar.PerformClick()))
            End Sub)
        Assert.Equal(New Date(2031, 7, 1), CDate(Empleado(codigo)("nStartDate")))
        ' After the start date moves into the middle of that year, the stored 30 days become 16.
        Assert.Equal(16, CInt(myADO.getSQL("SELECT nDiasVac FROM CALENDARIO_USUARIOS WHERE codUsu = @id", myADO.tBDLista.CynoLin, p).Rows(0)(0)))

        ' The restricted role opens it read-only from the task link.
        Aplicacion.Rol = Aplicacion.roles.gestor
        ClicDerecho(principal, principal.tvMnuIzq.Nodes(0).Nodes(id))
        ConDialogo(Of frmUsuariosMod)(
            Sub() Invocar(principal, "lklbAccion2_LinkClicked"),
            Sub(vista)
                Assert.Equal(nombre, vista.tbNombre.Text)
                Assert.True(vista.tbNombre.ReadOnly)
                Assert.False(vista.cmbDepartamento.Enabled)
            End Sub)
        ' Back to administrator so the deletion below is allowed.
        Aplicacion.Rol = Aplicacion.roles.administrador

        ' Delete from the task link on the tree's selection.
        ClicDerecho(principal, principal.tvMnuIzq.Nodes(0).Nodes(id))
        ' The question is the sMsgBorrar text, the name and "?", answered Yes.
        Assert.Equal({LANG.GetTextoLang("sMsgBorrar") & " " & nombre & "?"}, Mensajes(Sub() Invocar(principal, "lklbAccion3_LinkClicked"), DialogResult.Yes))
        Assert.Null(Empleado(codigo))
        ' The holiday row this test inserted is removed by hand.
        myADO.RunSQL("DELETE FROM CALENDARIO_USUARIOS WHERE codUsu = @id", myADO.tBDLista.CynoLin, p)
        Mensajes(Sub() principal.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub J4_LaRejillaConservaSusColumnasAlRecargar()
        Dim principal = AbrirPrincipal(Aplicacion.roles.administrador)
        ' The visible headers joined with "|" give one string that changes if a column is added,
        ' dropped, hidden or reordered.
        Dim cabeceras = Function() String.Join("|", principal.fUsuarios.dgvUsuarios.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText))
        Dim alAbrir As String = cabeceras()
        ' Reloading must leave the same visible columns, in the same order.
        principal.fUsuarios.cargarGrid()
        Assert.Equal(alAbrir, cabeceras())
        Mensajes(Sub() principal.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub J5_GuardarSinCambiosConservaLaFechaDeBajaYLaProrrata()
        TestBD.Conectar()
        LANG.CargarIdioma()
        Dim codigo As String = "B" & Now.ToString("HHmmssfff")
        ' The employee is inserted straight into the table, with an end date, so the form opens on
        ' data it did not write.
        myADO.RunSQL("INSERT INTO TB_USER (sUserID, sUserName, nStartDate, nEndDate) VALUES (@c, @c, '20250101', '20311130')", myADO.tBDLista.CynoLin, New Collections.Hashtable From {{"@c", codigo}})
        Dim p As New Collections.Hashtable From {{"@id", CInt(Empleado(codigo)("nUserIdn"))}}
        myADO.RunSQL("INSERT INTO CALENDARIO_USUARIOS (codUsu, Anyo, nDiasVac) VALUES (@id, 2031, 30)", myADO.tBDLista.CynoLin, p)
        Try
            Dim edicion As New frmUsuariosMod(BDInterfazLink.Modo.Edicion, p("@id").ToString)
            edicion.Show()
            edicion.btGuardar.Focus()
            ' Saving an unchanged form must still give sMsgRegAct.
            Assert.Equal({LANG.GetTextoLang("sMsgRegAct")}, Mensajes(Sub() edicion.btGuardar.PerformClick()))
            ' The end date survives a save with no changes.
            Assert.Equal(#11/30/2031#, CDate(Empleado(codigo)("nEndDate")))
            ' The holiday days stay at 30: a save with no changes prorates nothing.
            Assert.Equal(30, CInt(myADO.getSQL("SELECT nDiasVac FROM CALENDARIO_USUARIOS WHERE codUsu = @id", myADO.tBDLista.CynoLin, p).Rows(0)(0)))
        Finally
            ' Finally removes both rows even when an assertion fails.
            myADO.RunSQL("DELETE FROM CALENDARIO_USUARIOS WHERE codUsu = @id", myADO.tBDLista.CynoLin, p)
            myADO.RunSQL("DELETE FROM TB_USER WHERE nUserIdn = @id", myADO.tBDLista.CynoLin, p)
        End Try
    End Sub

    <Fact>
    Public Sub J10_SinNingunCalendarioCancelarDejaLaVentanaPrincipal()
        Dim principal = AbrirPrincipal(Aplicacion.roles.administrador)
        ' The test expects a database with no general calendar at all.
        Assert.Equal(0, Calendarios.CargarCalendarioGeneral.Rows.Count)
        ' Opening Calendario again asks again.
        For vez As Integer = 1 To 2
            ' Each press of Calendario shows sMsgFalloCal and then opens the calendar dialog.
            ' Cancelling it must leave the main window open.
            ConDialogo(Of frmCalendarioMod)(
                Sub() Assert.Equal({LANG.GetTextoLang("sMsgFalloCal")}, Mensajes(Sub() principal.btnMnuAccion4.PerformClick())),
                Sub(f) f.btCancelar.PerformClick())
            Assert.True(principal.Visible)
        Next
        ' After the two refusals, the other sections still switch normally.
        principal.btnMnuAccion1.PerformClick()
        Assert.Equal(LANG.GetTextoLang("tndUsuario"), principal.tvMnuIzq.Nodes(0).Text)
        Mensajes(Sub() principal.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub J6_DepartamentosDesdeElEmpleado()
        Dim principal = AbrirPrincipal(Aplicacion.roles.administrador)
        Dim nombre As String = "Dept " & Now.ToString("HHmmssfff")
        Dim codigo As String = "D" & Now.ToString("HHmmssfff")
        ' This employee becomes the new department's responsible person.
        myADO.RunSQL("INSERT INTO TB_USER (sUserID, sUserName, nStartDate) VALUES (@c, @c, '20250101')", myADO.tBDLista.CynoLin, New Collections.Hashtable From {{"@c", codigo}})
        Dim idUsuario As Integer = Empleado(codigo)("nUserIdn")

        Dim alta As New frmUsuariosMod(BDInterfazLink.Modo.Nuevo)
        alta.Show()
        ' pbAddDept opens the department list modally. Each add there opens frmDepartamentoMod as
        ' a further modal, handled by a nested ConDialogo.
        ConDialogo(Of frmDepartamento)(
            Sub() Invocar(alta, "pbAddDept_Click"),
            Sub(lista)
                ConDialogo(Of frmDepartamentoMod)(
                    Sub() lista.btAnyadirDept.PerformClick(),
                    Sub(dlg)
                        ' An empty name is refused with sMsgCampoVacio.
                        Assert.Equal({LANG.GetTextoLang("sMsgCampoVacio")}, Mensajes(Sub() dlg.btOK.PerformClick()))
                        dlg.tbNombre.Text = nombre
                        ' The combo's value is the employee's nUserIdn.
                        dlg.cmbResponsableDept.SelectedValue = idUsuario
                        Assert.Equal({LANG.GetTextoLang("sMsgRegAdd")}, Mensajes(Sub() dlg.btOK.PerformClick()))
                    End Sub)
                ConDialogo(Of frmDepartamentoMod)(
                    Sub() lista.btAnyadirDept.PerformClick(),
                    Sub(dlg)
                        dlg.tbNombre.Text = nombre
                        ' A second department with the same name is refused.
                        Assert.Equal({LANG.GetTextoLang("sMsgDepartamentoRepetido")}, Mensajes(Sub() dlg.btOK.PerformClick()))
                    End Sub)
                ' Cell 1 of the department grid holds the name.
                Dim fila = lista.dgvDepartamento.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = nombre)
                lista.dgvDepartamento.CurrentCell = fila.Cells(1)
                ' Its responsible person now belongs to it, so it is not deleted.
                Assert.Equal({LANG.GetTextoLang("sMsgNoBorrarDept")}, Mensajes(Sub() lista.btBorrarDept.PerformClick()))
            End Sub)
        ' ObtenerPKPorNombre gives the key as a String, or "" when no department has the name.
        Dim idDept As String = Departamentos.ObtenerPKPorNombre(nombre)
        Assert.Equal(idDept, Usuarios.ObtenerDepartamentoUsuario(idUsuario))
        ' The employee form's department list already includes the new department once the dialog
        ' is closed.
        Assert.Contains(nombre, alta.cmbDepartamento.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("sDept"))))
        alta.Close()

        ' Once empty it is deleted after the question.
        Usuarios.asignarDepartamentoUsuario(idUsuario, 0)
        ' A new list is opened after the employee is moved out, so it reads the department again.
        Dim lista2 As New frmDepartamento
        lista2.Show()
        lista2.dgvDepartamento.CurrentCell = lista2.dgvDepartamento.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = nombre).Cells(1)
        ' The deletion question names the department. The check after it shows the department was
        ' deleted.
        Assert.Equal({LANG.GetTextoLang("sMsgBorrar") & " " & nombre & "?"}, Mensajes(Sub() lista2.btBorrarDept.PerformClick()))
        Assert.Equal("", Departamentos.ObtenerPKPorNombre(nombre))
        lista2.Close()
        ' Removes the employee this test inserted.
        myADO.RunSQL("DELETE FROM TB_USER WHERE sUserID = @c", myADO.tBDLista.CynoLin, New Collections.Hashtable From {{"@c", codigo}})
        Mensajes(Sub() principal.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub J7_DispositivosRejillaArbolYPropiedades()
        Dim principal = AbrirPrincipal(Aplicacion.roles.administrador)
        principal.btnMnuAccion2.PerformClick()
        Dim teclados = Dispositivos.cargaNombreDispositivos(frmMain.tiposDispositivos.teclado)
        ' The devices grid holds the keyboard devices, one row for each device the query returns.
        Assert.Equal(teclados.Rows.Count, principal.fDispositivo.dgvDispositivos.Rows.Count)
        ' The first group under the root is the keyboards. Each device node's Name is its
        ' DISPOSITIVOS id.
        Dim nodoTeclado = principal.tvMnuIzq.Nodes(0).Nodes(0)
        Assert.Equal(LANG.GetTextoLang("tndTeclado"), nodoTeclado.Text)
        Dim nodo = nodoTeclado.Nodes(0)
        Dim id As New Collections.Hashtable From {{"@id", CInt(nodo.Name)}}
        Dim incluido As Boolean = myADO.getSQL("SELECT incluir FROM DISPOSITIVOS WHERE id = @id", myADO.tBDLista.CynoLin, id).Rows(0)(0)
        ' The node's icon follows the device's incluir flag.
        Assert.Equal(CInt(If(incluido, frmMain.imgNodos.Keyboard, frmMain.imgNodos.Keyboard_off)), nodo.ImageIndex)

        ' Edit from the tree: the device's check boxes are saved.
        Assert.Equal({False, True, False}, ClicDerecho(principal, nodo))
        ' Editing from the tree toggles Entrada and saves it.
        ConDialogo(Of frmDipositivosMod)(
            Sub() principal.tsmiEditarArbol.PerformClick(),
            Sub(dlg)
                Assert.Equal(nodo.Text, dlg.lbDispositivo.Text)
                dlg.chkEntrada.Checked = Not dlg.chkEntrada.Checked
                Mensajes(Sub() dlg.btGuardar.PerformClick())
            End Sub)
        Dim antes As Boolean = myADO.getSQL("SELECT entrada FROM DISPOSITIVOS WHERE id = @id", myADO.tBDLista.CynoLin, id).Rows(0)(0)
        ' The column is flipped straight in the table; a newly opened form must show the flipped
        ' value. Over the whole test, Entrada is flipped twice, so the row ends as it started.
        myADO.RunSQL("UPDATE DISPOSITIVOS SET entrada = NOT entrada WHERE id = @id", myADO.tBDLista.CynoLin, id)
        Dim vista As New frmDipositivosMod(BDInterfazLink.Modo.Edicion, nodo.Name, nodo.Text)
        vista.Show()
        Assert.Equal(Not antes, vista.chkEntrada.Checked)
        vista.Close()
        Mensajes(Sub() principal.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub J17_J20_ConexionEIdiomaPorUsuario()
        Dim principal = AbrirPrincipal(Aplicacion.roles.administrador)
        ConDialogo(Of frmConfiguracion)(
            Sub() principal.tsbConfiguracion.PerformClick(),
            Sub(config)
                config.tbcConfig.SelectedTab = config.tbpConexion
                ' The Connection tab must show sMsgConexOK and keep its button enabled for the
                ' administrator.
                config.btConfig.Focus()
                Assert.Equal(LANG.GetTextoLang("sMsgConexOK"), config.lbEstadoConexion.Text)
                Assert.True(config.btConfig.Enabled)
                config.tbcConfig.SelectedTab = config.tbpGeneral
                config.cmbIdioma.Focus()
                ' Index 2 is ES, the admin's language here; index 1 is EN, as the checks below
                ' show.
                Assert.Equal(2, config.cmbIdioma.SelectedIndex)
                config.cmbIdioma.SelectedIndex = 1
                ' Aplicar changes the language at once; the window title switches to its EN text.
                config.btAplicar.PerformClick()
                Assert.Equal(LANG.diccLANG("titConfiguracion").EN, config.Text)
            End Sub)
        ' The language is stored for the user, and the open main window is relabelled.
        Assert.Equal("EN", Idioma.cargarIdiomaUsuario("admin"))
        Assert.Equal(LANG.diccLANG("lklbNuevoUsu").EN, principal.lklbAccion1.Text)

        ' Back to Spanish for the other tests.
        Idioma.actualizaRegistro("admin", "ES")
        ' Both the stored language and the running one go back to ES, as the login test expects.
        LANG.LangApp = "ES"
        Mensajes(Sub() principal.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub J22_J23_AyudaDeLaSeccionYAcercaDe()
        Dim principal = AbrirPrincipal(Aplicacion.roles.administrador)
        ' Shifts is opened first, so help must open on that section.
        principal.btnMnuAccion3.PerformClick()
        principal.tsbAyuda.PerformClick()
        Dim fAyuda = Application.OpenForms.OfType(Of frmAyuda)().Single()
        Assert.Equal(CInt(Aplicacion.seccionesAyuda.turnos), CInt(DirectCast(fAyuda.cmbSecciones.SelectedItem, frmAyuda.ValueDescriptionPair).value))
        Assert.Equal(LANG.GetTextoLang("ayuTurnos"), fAyuda.cmbSecciones.Text)
        ' The keyword filter must leave exactly one row, whose cell 1 is the keyword.
        fAyuda.tbFiltro.Text = "Horquilla"
        Assert.Equal("Horquilla", fAyuda.dgvKeywords.Rows.Cast(Of DataGridViewRow).Single().Cells(1).Value)
        fAyuda.Close()

        ' Every section's page is next to Main.exe with the anchors its keywords name.
        For Each seccion As DataRow In Ayuda.cargarCombobox().Rows
            ' Each section's page is named after its code with _ES.html, under HELP/HTML next to
            ' the executable.
            Dim pagina = IO.File.ReadAllText(IO.Path.Combine(Aplicacion.CarpetaEjecutable, "HELP", "HTML", seccion("codigo") & "_ES.html"))
            For Each k As DataRow In Ayuda.cargarGrid(seccion("codigo").ToString, "ES").Rows
                ' Keywords without an anchor are skipped. Every other keyword must appear in the
                ' page as an id attribute.
                If k("marcador") <> "" Then Assert.Contains("id=""" & k("marcador") & """", pagina)
            Next
        Next

        ' About shows the running program's attributes (here the test runner's); Main.exe carries its own.
        Dim programa As New ApplicationServices.AssemblyInfo(Reflection.Assembly.GetEntryAssembly())
        ' The About box reads the entry assembly, so it is checked against the runner's own
        ' attributes.
        ConDialogo(Of frmAcercaDe)(
            Sub() principal.tsbAcercaDe.PerformClick(),
            Sub(acerca)
                Assert.Equal({programa.ProductName, "Versión " & programa.Version.ToString, programa.Copyright, programa.CompanyName},
                             {acerca.tbNombreProducto.Text, acerca.tbVersion.Text, acerca.tbCopyright.Text, acerca.tbNombreCompañia.Text})
            End Sub)
        Dim main As New ApplicationServices.AssemblyInfo(GetType(frmMain).Assembly)
        Assert.DoesNotContain("", {main.ProductName, main.Copyright, main.CompanyName})
        ' The product name must differ from the assembly's name.
        Assert.NotEqual("Main", main.ProductName)
        Mensajes(Sub() principal.Close(), DialogResult.Yes)
    End Sub

    <Fact>
    Public Sub J27_EnlaceDeAcercaDeLlegaAlNavegador()
        ' xdg-open hands the address to $BROWSER: here a script that writes it to a file.
        Dim carpeta = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        ' The script writes to a .tmp file and then renames it, so the polling loop never reads a
        ' half-written address.
        Dim recibido = IO.Path.Combine(carpeta, "url")
        IO.File.WriteAllText(IO.Path.Combine(carpeta, "navegador"), "echo ""$1"" > " & recibido & ".tmp && mv " & recibido & ".tmp " & recibido)
        ' BROWSER is set to run the script through sh, which receives the address as $1.
        Environment.SetEnvironmentVariable("BROWSER", "sh " & IO.Path.Combine(carpeta, "navegador"))
        Try
            Using acerca As New frmAcercaDe
                ' The link only starts the browser; the form is disposed straight after.
                Invocar(acerca, "lklbSoporteRemoto_LinkClicked")
            End Using
            ' Waits up to ten seconds, checking every 100 ms. If the file never comes, ReadAllText
            ' throws and the test fails.
            Dim hasta = Now.AddSeconds(10)
            Do Until IO.File.Exists(recibido) OrElse Now > hasta
                Threading.Thread.Sleep(100)
            Loop
            ' echo adds a trailing newline, hence the vbLf after the address.
            Assert.Equal("http://www.soporte.example/ISL_Light_Client.exe" & vbLf, IO.File.ReadAllText(recibido))
        Finally
            ' Clears BROWSER and deletes the temporary folder even when the test fails.
            Environment.SetEnvironmentVariable("BROWSER", Nothing)
            IO.Directory.Delete(carpeta, True)
        End Try
    End Sub

    <Fact>
    Public Sub J25_BaseDeDatosDemo()
        TestBD.Conectar("CynoLin_Demo")
        LANG.CargarIdioma()
        Dim login As New frmLogin
        login.Show()
        ' The demo database pre-fills the login with admin/admin.
        Assert.Equal("admin", login.tbIdUsuario.Text)
        Assert.Equal("admin", login.tbPassword.Text)
        Dim splash As Boolean
        Dim abiertas = Application.OpenForms.OfType(Of frmMain)().ToList()
        ' The watcher only records that the demo splash appeared; ConDialogo closes it afterwards.
        ConDialogo(Of frmSplashDemo)(Sub() Mensajes(Sub() login.btnLogin.PerformClick()), Sub(f) splash = True)
        Assert.True(splash)
        Dim principal = Application.OpenForms.OfType(Of frmMain)().Except(abiertas).Single()

        ' Shifts: no new ones; devices: view only; settings: administration off.
        principal.btnMnuAccion3.PerformClick()
        ' The demo refusal is a fixed Spanish text, not a LANG code.
        Assert.Equal({"En la demo no se pueden añadir turnos."}, Mensajes(Sub() principal.tsmiAnyadirArbol.PerformClick()))
        Dim dispositivo As New frmDipositivosMod(BDInterfazLink.Modo.Edicion, "10000", "Teclado")
        Mensajes(Sub() dispositivo.Show())
        ' Asked for in Edicion mode, the device opens in Vista mode on the demo.
        Assert.Equal(CInt(BDInterfazLink.Modo.Vista), dispositivo.modoForm)
        dispositivo.Close()
        Dim config As New frmConfiguracion
        ' Opening Settings on the demo shows exactly one message; its text is not checked.
        Assert.Single(Mensajes(Sub() config.Show()))
        Assert.False(config.cmbIdioma.Enabled Or config.btConfig.Enabled)
        config.Close()

        ' The demo employee (code 1) is not deleted.
        principal.btnMnuAccion1.PerformClick()
        Dim demo = Usuarios.CargarUsuarioDemo().Rows(0)
        ' The demo employee's node is keyed by its nUserIdn.
        ClicDerecho(principal, principal.tvMnuIzq.Nodes(0).Nodes(demo("nUserIdn").ToString))
        Assert.Equal({"El usuario " & demo("sUserName") & " es un usuario especial de la demo online y no se puede eliminar."},
                     Mensajes(Sub() principal.tsmiBorrarArbol.PerformClick()))
        ' The demo employee is still there after the refused deletion.
        Assert.Equal(1, Usuarios.CargarUsuarioDemo().Rows.Count)
        Mensajes(Sub() principal.Close(), DialogResult.Yes)
        ' The login form is closed after the main window.
        login.Close()
    End Sub

End Class
