Partial Public Class frmMain
  Inherits System.Windows.Forms.Form

  'Variables para guardar instancias a formularios

#Region "Metodos"

#Region "Carga Botones Menu"

  Private Sub CrearBotones()
    btnMnuAccion1.Image = My.Resources.personal
    btnMnuAccion1.ImageAlign = ContentAlignment.MiddleLeft
    btnMnuAccion1.ForeColor = Color.FromArgb(35, 68, 111)
    ' All five buttons share the same colour and an 8.25 pt bold font. The final 0 is the GDI
    ' character set.
    btnMnuAccion1.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

    btnMnuAccion2.Image = My.Resources.device
    btnMnuAccion2.ImageAlign = ContentAlignment.MiddleLeft
    btnMnuAccion2.ForeColor = Color.FromArgb(35, 68, 111)
    btnMnuAccion2.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

    btnMnuAccion3.Image = My.Resources.turnos
    btnMnuAccion3.ImageAlign = ContentAlignment.MiddleLeft
    btnMnuAccion3.ForeColor = Color.FromArgb(35, 68, 111)
    btnMnuAccion3.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

    btnMnuAccion4.Image = My.Resources.informe
    btnMnuAccion4.ImageAlign = ContentAlignment.MiddleLeft
    btnMnuAccion4.ForeColor = Color.FromArgb(35, 68, 111)
    btnMnuAccion4.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

    btnMnuAccion5.Image = My.Resources.edit
    btnMnuAccion5.ImageAlign = ContentAlignment.MiddleLeft
    btnMnuAccion5.ForeColor = Color.FromArgb(35, 68, 111)
    btnMnuAccion5.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
  End Sub

#End Region

#Region "Click en Botones Menu"

  Private Sub btnMnuAccion1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMnuAccion1.Click

    habilitarLinkLabels()

    ' A later click reuses the kept form, refreshing its language and activating it. The first click
    ' creates it as an MDI child that fills the client area.
    If Not fUsuarios Is Nothing Then
      fUsuarios.iniLang()
      fUsuarios.Activate()
    Else
      fUsuarios = New frmUsuarios
      fUsuarios.MdiParent = Me
      fUsuarios.Dock = DockStyle.Fill
      fUsuarios.Show()
    End If

    lbTitMnuIzq.Text = LANG.GetTextoLang("titMnuIzqUsu")

    ' seccionActiva decides what the tree context menu's add, edit and delete do, so it is set
    ' before the tree and links are rebuilt for the new section.
    seccionActiva = Secciones.Usuario

    SetTreeview(seccionActiva)
    CrearLinkLabels(seccionActiva)

    bloquearCargaPersonalSuprema()

    DeseleccionarTodos()
    ' All buttons are cleared first, so only the clicked one stays marked as selected.
    btnMnuAccion1.Seleccionado = True

    'Seccion de ayuda Contextual
    Aplicacion.seccionAyuda = Aplicacion.seccionesAyuda.usuarios
    ' Contextual help follows the section opened last.
    Aplicacion.subSeccionAyuda = Aplicacion.subSeccionesAyuda.usuario_nuevo

  End Sub

  '-------------------------------------------------------------------------------------------------------

  Private Sub btnMnuAccion2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMnuAccion2.Click

    habilitarLinkLabels()

    If Not fDispositivo Is Nothing Then
      ' On reuse, the device grid is reloaded with -1 before the language refresh.
      fDispositivo.cargarGrid(-1)
      fDispositivo.iniLang()
      fDispositivo.Activate()
    Else
      fDispositivo = New frmDispositivo
      fDispositivo.MdiParent = Me
      fDispositivo.Dock = DockStyle.Fill
      fDispositivo.Show()
    End If

    lbTitMnuIzq.Text = LANG.GetTextoLang("titMnuIzqDisp")

    seccionActiva = Secciones.Dispositivo

    SetTreeview(seccionActiva)
    CrearLinkLabels(seccionActiva)

    DeseleccionarTodos()
    btnMnuAccion2.Seleccionado = True

    'Seccion de ayuda Contextual
    Aplicacion.seccionAyuda = Aplicacion.seccionesAyuda.dispositivos
    Aplicacion.subSeccionAyuda = Aplicacion.subSeccionesAyuda.dispositivos_

  End Sub

  '-------------------------------------------------------------------------------------------------------

  Private Sub btnMnuAccion3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMnuAccion3.Click

    habilitarLinkLabels()

    If Not fTurnos Is Nothing Then
      fTurnos.iniLang()
      fTurnos.Activate()
    Else
      fTurnos = New frmTurnos
      fTurnos.MdiParent = Me
      fTurnos.Dock = DockStyle.Fill
      fTurnos.Show()
    End If

    lbTitMnuIzq.Text = LANG.GetTextoLang("titMnuIzqTurno")

    seccionActiva = Secciones.Turno

    SetTreeview(seccionActiva)
    CrearLinkLabels(seccionActiva)

    DeseleccionarTodos()
    btnMnuAccion3.Seleccionado = True

    'Seccion de ayuda Contextual
    Aplicacion.seccionAyuda = Aplicacion.seccionesAyuda.turnos
    Aplicacion.subSeccionAyuda = Aplicacion.subSeccionesAyuda.turnos_nuevo

  End Sub

  '-------------------------------------------------------------------------------------------------------

  Private Sub btnMnuAccion4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMnuAccion4.Click

    habilitarLinkLabels()

    ' With no calendar at all the section opens anew, so its Load asks again to create this year's.
    If Not fCalendario Is Nothing AndAlso Calendarios.CargarCalendarioGeneral.Rows.Count = 0 Then
      fCalendario.Close()
      fCalendario = Nothing
    End If
    If Not fCalendario Is Nothing Then
      ' On reuse, the calendar grid is reloaded for the current year, with -1 for the other two
      ' arguments.
      fCalendario.cargarGrid(System.DateTime.Now.Year, -1, -1)
      fCalendario.iniLang()
      fCalendario.Activate()
    Else
      fCalendario = New frmCalendario
      fCalendario.MdiParent = Me
      fCalendario.Dock = DockStyle.Fill
      fCalendario.Show()
    End If

    lbTitMnuIzq.Text = LANG.GetTextoLang("titMnuIzqCal")

    seccionActiva = Secciones.Calendario

    SetTreeview(seccionActiva)
    CrearLinkLabels(seccionActiva)

    DeseleccionarTodos()
    btnMnuAccion4.Seleccionado = True

    'Seccion de ayuda Contextual
    Aplicacion.seccionAyuda = Aplicacion.seccionesAyuda.calendario
    Aplicacion.subSeccionAyuda = Aplicacion.subSeccionesAyuda.calendario_nuevo

  End Sub

  '-------------------------------------------------------------------------------------------------------

  Private Sub btnMnuAccion5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMnuAccion5.Click

    habilitarLinkLabels()

    If Not fControlPresencia Is Nothing Then
      fControlPresencia.iniLang()
      ' On reuse, the combos are reloaded after the language refresh.
      fControlPresencia.cargarCombos()
      fControlPresencia.Activate()
    Else
      fControlPresencia = New frmControlPresencia
      fControlPresencia.MdiParent = Me
      fControlPresencia.Dock = DockStyle.Fill
      fControlPresencia.Show()
    End If

    lbTitMnuIzq.Text = LANG.GetTextoLang("titMnuIzqControlPresencia")

    seccionActiva = Secciones.ControlPresencia

    SetTreeview(seccionActiva)
    CrearLinkLabels(seccionActiva)

    DeseleccionarTodos()
    btnMnuAccion5.Seleccionado = True

    'Seccion de ayuda Contextual
    Aplicacion.seccionAyuda = Aplicacion.seccionesAyuda.controlPresencia
    Aplicacion.subSeccionAyuda = Aplicacion.subSeccionesAyuda.controlPresencia_

  End Sub

  '-------------------------------------------------------------------------------------------------------

  'Utilizando la interfaz Suprema no se podrá acceder a la carga del personal, ya que de ésto se encarga el portal Web
  Private Sub bloquearCargaPersonalSuprema()
    If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
      pbAccion1.Enabled = False
      lklbAccion1.Enabled = False
      pbAccion3.Enabled = False
      lklbAccion3.Enabled = False
    End If
  End Sub

  Private Sub DeseleccionarTodos()
    Dim ctl As Control
    For Each ctl In spltAbajo.Panel2.Controls
      If TypeOf ctl Is Button Then
        ' Every Button in Panel2 is cast to ctlIng.btnMnu, so a plain Button placed there would
        ' make the cast fail.
        Dim btnTmp As ctlIng.btnMnu = ctl
        btnTmp.Seleccionado = False
      End If
    Next
  End Sub

#End Region

#Region "Botones Menu Contextual"

  Private Sub habilitarBotonesMenuContextual()
    ' Reordering cmsArbol's items changes which one is toggled.
    cmsArbol.Items.Item(itemsCmsArbol.añadir).Enabled = True 'btnAnyadir
    cmsArbol.Items.Item(itemsCmsArbol.editar).Enabled = True 'btnEditar
    cmsArbol.Items.Item(itemsCmsArbol.borrar).Enabled = True 'btnBorrar
  End Sub

  Private Sub deshabilitarBotonesMenuContextual()
    ' This uses the same positions as habilitarBotonesMenuContextual and must stay in step with
    ' it.
    cmsArbol.Items.Item(itemsCmsArbol.añadir).Enabled = False 'btnAnyadir
    cmsArbol.Items.Item(itemsCmsArbol.editar).Enabled = False 'btnEditar
    cmsArbol.Items.Item(itemsCmsArbol.borrar).Enabled = False 'btnBorrar
  End Sub


  Private Sub tsmiAnyadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAnyadirArbol.Click
    Select Case seccionActiva

      Case Secciones.Usuario
        Dim fUsuariosMod As New frmUsuariosMod(Modo.Nuevo)

        fUsuariosMod.ShowDialog()
        ' After the modal dialog closes, the tree and grid are rebuilt so a new staff member
        ' appears in both.
        SetTreeview(Secciones.Usuario)
        fUsuarios.cargarGrid()

      Case Secciones.Dispositivo

      Case Secciones.Turno
        If ConfigBD.BDDemo Then
          MessageBox.Show("En la demo no se pueden añadir turnos.", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
          Exit Sub
        End If
        Dim fTurnosMod As New frmTurnosMod_BAK(Modo.Nuevo)

        fTurnosMod.ShowDialog()
        SetTreeview(Secciones.Turno)
        fTurnos.cargarGrid()

      Case Secciones.Calendario
        Dim fCalendarioMod As frmCalendarioMod
        If Not tvMnuIzq.Tag Is Nothing Then
          ' The tree tag holds fields separated by "|", and the first field is a code whose parts
          ' are separated by ":". The calendar codes read here are "Anyo:year",
          ' "Dept:department:year" and "User:user:…:year", with the year at index 3. The bare
          ' root text adds a company calendar for the current year.
          Dim sValue As String() = tvMnuIzq.Tag.ToString().Split("|")
          Dim sCodigo As String = sValue(0)
          Dim sValue2 As String() = sCodigo.Split(":")
          Dim Datos As String = sValue2(0)
          If Datos = "Anyo" Then
            ' The company year uses "-1" in place of an id.
            fCalendarioMod = New frmCalendarioMod(Modo.Nuevo, "-1", Convert.ToInt32(sCodigo.Split(":")(1)), Departamentos.Nivel.EMPRESA)
          ElseIf Datos = "Dept" Then
            fCalendarioMod = New frmCalendarioMod(Modo.Nuevo, Convert.ToInt32(sCodigo.Split(":")(1)), Convert.ToInt32(sCodigo.Split(":")(2)), Departamentos.Nivel.DEPARTAMENTO)
          ElseIf Datos = "User" Then
            fCalendarioMod = New frmCalendarioMod(Modo.Nuevo, Convert.ToInt32(sCodigo.Split(":")(1)), Convert.ToInt32(sCodigo.Split(":")(3)), Departamentos.Nivel.USUARIO)
          ElseIf Datos = LANG.GetTextoLang("tndCalendario") Then
            fCalendarioMod = New frmCalendarioMod(Modo.Nuevo, "-1", System.DateTime.Now.Year, Departamentos.Nivel.EMPRESA)
          End If
          ' The tag is cleared once read, so each selection serves one action. A second action
          ' without a new selection gets the error message instead.
          tvMnuIzq.Tag = Nothing
        Else
          MessageBox.Show(LANG.GetTextoLang("sMsgErrorAdd"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
          Exit Sub
        End If
        ' fCalendarioMod is assigned only by the branches above, so the first part of the code
        ' must match one of them.
        fCalendarioMod.ShowDialog()
        SetTreeview(Secciones.Calendario)
        fCalendario.cargarGrid(System.DateTime.Now.Year, -1, -1)

      Case Secciones.ControlPresencia
        'No se pueden añadir registros aqui

      Case Secciones.Informes
        'Nunca se puede llegar aqui
        'No se pueden añadir registros aqui
    End Select
  End Sub

  '-------------------------------------------------------------------------------------------------------

  Private Sub tsmiEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEditarArbol.Click
    Select Case seccionActiva

      Case Secciones.Usuario
        Dim sCodigo As String = ""
        If Not tvMnuIzq.Tag Is Nothing Then
          Dim sValue As String() = tvMnuIzq.Tag.ToString().Split("|")
          sCodigo = sValue(0)
          tvMnuIzq.Tag = Nothing
        Else
          MessageBox.Show(LANG.GetTextoLang("sMsgErrorEditar"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
          Exit Sub
        End If

        Dim fUsuariosMod As frmUsuariosMod
        ' Outside Suprema mode every role opens the editor in Edicion mode.
        Select Case Aplicacion.Rol
          Case roles.administrador
            ' Puede ver el ID del usuario
            fUsuariosMod = New frmUsuariosMod(Modo.Edicion, sCodigo)
          Case Else
            ' On the demo database, a non-administrator editing a demo user still gets the full
            ' Edicion mode, the same as an administrator.
            If ConfigBD.BDDemo() AndAlso Usuarios.EsUsuarioDemo(Usuarios.ObtenerSUserId(sCodigo)) Then   ' Caso especial, publicado online como demo
              fUsuariosMod = New frmUsuariosMod(Modo.Edicion, sCodigo)
            Else
              ' No puede ver el ID del usuario
              fUsuariosMod = New frmUsuariosMod(Modo.Edicion, sCodigo)
            End If
        End Select
        ' The reader's staff are kept by its own program, so in Suprema mode they open read-only.
        If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then fUsuariosMod = New frmUsuariosMod(Modo.Vista, sCodigo)

        Me.Cursor = Cursors.WaitCursor
        fUsuariosMod.ShowDialog()
        ' The cursor is reset only after the modal dialog closes.
        Me.Cursor = Cursors.Default

        fUsuarios.cargarGrid()
        SetTreeview(Secciones.Usuario)

      Case Secciones.Dispositivo

        Dim sCodigo As Integer
        Dim sNombre As String
        If Not tvMnuIzq.Tag Is Nothing Then
          Dim sValue As String() = tvMnuIzq.Tag.ToString().Split("|")
          ' sCodigo is an Integer, so the first field must be numeric. The tag also needs a second
          ' field, the name, or the index fails. No tree or grid reload follows this dialog.
          sCodigo = sValue(0)
          sNombre = tvMnuIzq.Tag.ToString().Split("|")(1)
          tvMnuIzq.Tag = Nothing
        Else
          MessageBox.Show(LANG.GetTextoLang("sMsgErrorEditar"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
          Exit Sub
        End If

        Dim fDispositivosMod As frmDipositivosMod
        Select Case Aplicacion.Rol
          Case roles.administrador
            ' Puede ver el ID del dispositivo
            fDispositivosMod = New frmDipositivosMod(Modo.Edicion, sCodigo, sNombre)
          Case Else
            ' No puede ver el ID del dispositivo
            fDispositivosMod = New frmDipositivosMod(Modo.Edicion, sCodigo, sNombre)
        End Select

        fDispositivosMod.ShowDialog()

      Case Secciones.Turno
        Dim sCodigo As String
        If Not tvMnuIzq.Tag Is Nothing Then
          Dim sValue As String() = tvMnuIzq.Tag.ToString().Split("|")
          sCodigo = sValue(0)
          tvMnuIzq.Tag = Nothing
        Else
          MessageBox.Show(LANG.GetTextoLang("sMsgErrorEditar"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
          Exit Sub
        End If

        Dim fTurnosMod As frmTurnosMod_BAK
        Select Case Aplicacion.Rol
          Case roles.administrador
            ' Puede ver el ID del turno
            fTurnosMod = New frmTurnosMod_BAK(Modo.Edicion, sCodigo)
          Case Else
            ' No puede ver el ID del turno
            fTurnosMod = New frmTurnosMod_BAK(Modo.Edicion, sCodigo)
        End Select

        Me.Cursor = Cursors.WaitCursor
        fTurnosMod.ShowDialog()
        Me.Cursor = Cursors.Default
        fTurnos.cargarGrid()
        SetTreeview(Secciones.Turno)

      Case Secciones.Calendario
        Dim fCalendarioMod As frmCalendarioMod
        Dim sCodigo As String
        Dim sCodigoEditar As Integer
        If Not tvMnuIzq.Tag Is Nothing Then
          Dim sValue As String() = tvMnuIzq.Tag.ToString().Split("|")
          sCodigo = sValue(0)
          Dim sValue2 As String() = sCodigo.Split(":")
          Dim Datos As String = sValue2(0)
          If Datos = "Anyo" Then
            If Aplicacion.Rol = roles.administrador Then
              fCalendarioMod = New frmCalendarioMod(Modo.Edicion, "-1", Convert.ToInt32(sCodigo.Split(":")(1)), Departamentos.Nivel.EMPRESA)
            Else
              fCalendarioMod = New frmCalendarioMod(Modo.Edicion, "-1", Convert.ToInt32(sCodigo.Split(":")(1)), Departamentos.Nivel.EMPRESA)
            End If
          ElseIf Datos = "Dept" Then
            ' The department id comes from field 1 and the year from field 2.
            sCodigoEditar = Convert.ToInt32(sCodigo.Split(":")(1))
            If Aplicacion.Rol = roles.administrador Then
              fCalendarioMod = New frmCalendarioMod(Modo.Edicion, sCodigoEditar, Convert.ToInt32(sCodigo.Split(":")(2)), Departamentos.Nivel.DEPARTAMENTO)
            Else
              fCalendarioMod = New frmCalendarioMod(Modo.Edicion, sCodigoEditar, Convert.ToInt32(sCodigo.Split(":")(2)), Departamentos.Nivel.DEPARTAMENTO)
            End If
          ElseIf Datos = "User" Then
            ' The employee id comes from field 1 and the year from field 3.
            sCodigoEditar = Convert.ToInt32(sCodigo.Split(":")(1))
            If Aplicacion.Rol = roles.administrador Then
              fCalendarioMod = New frmCalendarioMod(Modo.Edicion, sCodigoEditar, Convert.ToInt32(sCodigo.Split(":")(3)), Departamentos.Nivel.USUARIO)
            Else
              fCalendarioMod = New frmCalendarioMod(Modo.Edicion, sCodigoEditar, Convert.ToInt32(sCodigo.Split(":")(3)), Departamentos.Nivel.USUARIO)
            End If
          End If
          tvMnuIzq.Tag = Nothing
        Else
          MessageBox.Show(LANG.GetTextoLang("sMsgErrorEditar"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
          Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        fCalendarioMod.ShowDialog()
        Me.Cursor = Cursors.Default
        If fCalendarioMod.DialogResult <> Windows.Forms.DialogResult.Cancel Then
          SetTreeview(Secciones.Calendario)
          ' The reload year is read from the second "|" field of the calendar grid's tag, the
          ' current year while the grid holds none. The tree and grid are refreshed only when the
          ' dialog was not cancelled.
          fCalendario.cargarGrid(If(fCalendario.dgvCalendario.Tag Is Nothing, Now.Year, CInt(fCalendario.dgvCalendario.Tag.ToString().Split("|")(1))), -1, -1)
        End If

      Case Secciones.ControlPresencia
        ' No esta permitido editar registros de seccion control de presencia
        ' Los registros se actualizan de forma automática

      Case Secciones.Informes
        ' No se permite editar registros
        ' Los informes no se guardan en datos
    End Select
  End Sub

  '-------------------------------------------------------------------------------------------------------

  Private Sub tsmiBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiBorrarArbol.Click
    Select Case seccionActiva
      Case Secciones.Usuario
        Dim sCodigo As String
        Dim sDescripcion As String
        If Not tvMnuIzq.Tag Is Nothing Then
          Dim sValue As String() = tvMnuIzq.Tag.ToString().Split("|")
          sCodigo = sValue(0)
          sDescripcion = tvMnuIzq.Tag.ToString().Split("|")(1)
          tvMnuIzq.Tag = Nothing
        Else
          MsgBox(LANG.GetTextoLang("sMsgErrorBorrar"), MsgBoxStyle.Exclamation)
          Exit Sub
        End If

        ' On the demo database, demo users cannot be deleted. The check runs before the
        ' confirmation, so no prompt is shown for them.
        If ConfigBD.BDDemo() AndAlso Usuarios.EsUsuarioDemo(Usuarios.ObtenerSUserId(sCodigo)) Then
          MessageBox.Show("El usuario " & sDescripcion & " es un usuario especial de la demo online y no se puede eliminar.", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
          Exit Sub
        End If

        ' This form only carries BorrarRegistroPorPK and is never shown. Users are deleted from
        ' the CynoLin database list.
        Dim fUsuariosMod As New frmUsuariosMod(Modo.Nuevo)
        If (MessageBox.Show(LANG.GetTextoLang("sMsgBorrar") & " " & sDescripcion & "?", Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
          fUsuariosMod.BorrarRegistroPorPK(sCodigo, Nothing, myADO.tBDLista.CynoLin)
        End If
        ' The tree and grid are reloaded whether or not the deletion was confirmed.
        SetTreeview(Secciones.Usuario)
        fUsuarios.cargarGrid()
      Case Secciones.Dispositivo
        'No se puede borrar desde aqui
      Case Secciones.Turno
        Dim sCodigo As String
        Dim sDescripcion As String
        If Not tvMnuIzq.Tag Is Nothing Then
          Dim sValue As String() = tvMnuIzq.Tag.ToString().Split("|")
          sCodigo = sValue(0)
          sDescripcion = tvMnuIzq.Tag.ToString().Split("|")(1)
          tvMnuIzq.Tag = Nothing
        Else
          MessageBox.Show(LANG.GetTextoLang("sMsgErrorBorrar"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
          Exit Sub
        End If
        If ConfigBD.BDDemo Then
          MessageBox.Show("En la demo no se pueden borrar turnos.", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
          Exit Sub
        End If
        ' Shifts are deleted only after puedoBorrarTurno allows it. Otherwise an information
        ' message replaces the prompt.
        Dim fTurnosMod As New frmTurnosMod_BAK(Modo.Nuevo)
        If Turnos.puedoBorrarTurno(CInt(sCodigo)) Then
          If (MessageBox.Show(LANG.GetTextoLang("sMsgBorrar") & " " & sDescripcion & "?", Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
            fTurnosMod.BorrarRegistroPorPK(sCodigo, Nothing, myADO.tBDLista.CynoLin)
          End If
        Else
          MessageBox.Show(LANG.GetTextoLang("sMsgNoBorrarTurno"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        SetTreeview(Secciones.Turno)
        fTurnos.cargarGrid()
      Case Secciones.Calendario
        Dim sCodigo As String
        Dim sDescripcion As String
        Dim cual As String
        Dim anyo As Integer
        Dim sDepartamento As Integer
        Dim sUsuario As Integer
        Dim filtros As DataTable
        Dim Usuario As String
        Dim Departamento As String
        If Not tvMnuIzq.Tag Is Nothing Then
          Dim sValue As String() = tvMnuIzq.Tag.ToString().Split("|")
          sCodigo = sValue(0)
          Dim sValue2 As String() = sCodigo.Split(":")
          Dim Datos As String = sValue2(0)
          If Datos = "Anyo" Then
            sDescripcion = sCodigo.Split(":")(1)
            anyo = Convert.ToInt32(sCodigo.Split(":")(1))
            cual = "0"
          ElseIf Datos = "Dept" Then
            ' Rows(0) needs the department to exist, because an empty result throws before the
            ' confirmation is shown. The name is used only in the prompt text.
            filtros = Departamentos.CargarNombrePorPK(Convert.ToInt32(sCodigo.Split(":")(1)))
            Departamento = filtros.Rows(0)(0)
            sDescripcion = Departamento & " " & sCodigo.Split(":")(2)
            anyo = Convert.ToInt32(sCodigo.Split(":")(2))
            sDepartamento = Convert.ToInt32(sCodigo.Split(":")(1))
            cual = "1"
          ElseIf Datos = "User" Then
            ' The employee lookup must also return a row. The year is field 3 of the code, not
            ' field 2.
            filtros = Usuarios.CargarNombreUsuarioPorPK(Convert.ToInt32(sCodigo.Split(":")(1)))
            Usuario = filtros.Rows(0)(0)
            sDescripcion = Usuario & " " & sCodigo.Split(":")(3)
            anyo = Convert.ToInt32(sCodigo.Split(":")(3))
            sUsuario = Convert.ToInt32(sCodigo.Split(":")(1))
            cual = "2"
          End If
        Else
          MessageBox.Show(LANG.GetTextoLang("sMsgErrorBorrar"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
          Exit Sub
        End If
        Dim fCalendarioMod As New frmCalendarioMod(Modo.Nuevo)
        If (MessageBox.Show(LANG.GetTextoLang("sMsgBorrar") & " " & sDescripcion & "?", Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
          ' cual picks the calendar level: "0" is the company year, "1" a department and "2" an
          ' employee. Ids that do not apply to the level are passed as -1, and the matching Nivel
          ' goes as the last argument.
          Select Case cual
            Case "0"
              fCalendarioMod.borrarRegistro(anyo, -1, -1, Departamentos.Nivel.EMPRESA)
            Case "1"
              fCalendarioMod.borrarRegistro(anyo, sDepartamento, -1, Departamentos.Nivel.DEPARTAMENTO)
            Case "2"
              fCalendarioMod.borrarRegistro(anyo, -1, sUsuario, Departamentos.Nivel.USUARIO)
          End Select
        End If
        SetTreeview(Secciones.Calendario)
        ' The grid reloads for the year of the deleted calendar, not the current year.
        fCalendario.cargarGrid(anyo, -1, -1)
      Case Secciones.ControlPresencia
        'Nunca se puede llegar aqui
      Case Secciones.Informes
        'Nunca se puede llegar aqui
    End Select
  End Sub

#End Region

#End Region

End Class
