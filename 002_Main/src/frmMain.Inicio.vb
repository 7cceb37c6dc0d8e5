' Main window startup, license check and task-panel handling. On load it may show a demo splash,
' then builds the interface through ini, then checks the registration state kept in My.Settings,
' which can open the license dialog or force the window to close. ini sets the layout, creates
' panels, buttons and toolbar texts, and opens the users grid as an MDI child. That leaves
' seccionActiva on Usuario, which the refresh button reads. The toolbar handlers reload the active
' section, open the calendar, help, license and configuration dialogs, or launch an external
' program. CrearLinkLabels rewrites the five task link and picture pairs for whichever section is
' chosen, and the gestor role loses some of them.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Eventos"
    ''' <summary>
    ''' The demo splash is modal, so ini only runs after the user closes it. The registration check
    ''' comes last, once the window's controls have been set up, because it may hide toolbar items
    ''' or schedule a close.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Verificamos si es la versión demo
        If BDDemo Then
            Dim splash As New frmSplashDemo
            splash.ShowDialog()
        End If
        ini()
        ' Passing True lets the check show its messages. The splash flag is set only when the
        ' check returns False, which happens on the first run and while the trial still has more
        ' than one day left.
        If Not comprobarRegistroApp(True) Then bShowSplashControlHorario = True
    End Sub

    ''' <summary>
    ''' Three outcomes. With no stored Key it is the first run: a key and an encrypted timestamp are
    ''' saved, and False is returned. With a Key and a ContraKey the two are compared: a match hides
    ''' the license items and returns True, and a mismatch warns and schedules a forced close. With
    ''' a Key but no ContraKey the remaining trial days decide between an information message, which
    ''' returns False, and the license dialog, which returns True.
    ''' </summary>
    Public Function comprobarRegistroApp(Optional ByVal bShowMsg As Boolean = True)

        ' An empty Key is taken as the first start on this machine, so the key and the start time
        ' are both created here.
        If My.Settings.Key = "" Then
            'No hay ninguna key capturada, significa que es la primera vez que se carga la aplicación.
            'Es una aplicacion sin registrar (Los dias que sean se controla en el constructor)
            'Generamos una clave y la guardamos
            My.Settings.Key = GenerarClave()

            ' The start time is kept as the encrypted text of Now. Every later read decrypts this
            ' same setting with the same passphrase, so the two must always change together.
            My.Settings.KeyDate = cryptclue(Now.ToString, "pkji")

            Dim dateFic As String = decryptclue(My.Settings.KeyDate, "pkji")

            ' Parsing expects the decrypted text in the form day/month/year, then a space, then
            ' hour:minute:second. The day must come first and the separators must be those
            ' characters, or the Integer conversions or the Date constructor throw.
            Dim d As Integer = dateFic.Split(" ")(0).ToString.Split("/")(0)
            ' This read and the ones below decrypt the setting again instead of reusing dateFic,
            ' but they split the same text. The first space separates the date from the time;
            ' splitting the date on "/" gives day, month and year in that order.
            Dim m As Integer = decryptclue(My.Settings.KeyDate, "pkji").Split(" ")(0).ToString.Split("/")(1)
            Dim y As Integer = decryptclue(My.Settings.KeyDate, "pkji").Split(" ")(0).ToString.Split("/")(2)

            ' The second piece after the space is split on ":" to give hour, minute and second.
            Dim h As Integer = decryptclue(My.Settings.KeyDate, "pkji").Split(" ")(1).ToString.Split(":")(0)
            Dim min As Integer = decryptclue(My.Settings.KeyDate, "pkji").Split(" ")(1).ToString.Split(":")(1)
            Dim s As Integer = decryptclue(My.Settings.KeyDate, "pkji").Split(" ")(1).ToString.Split(":")(2)

            Dim datef As New Date(y, m, d, h, min, s)
            ' The trial ends 31 days after the stored start. On the first run the start is only a
            ' fraction of a second old, so the difference is just under 31 days, and TimeSpan.Days
            ' truncates it to 30. The first message therefore shows 30.
            Dim diasRestantes As Integer = restaDias(datef.AddDays(31), Now)

            ' The message is built from the localized text, the day count and the localized word
            ' for day.
            If bShowMsg Then MessageBox.Show(LANG.GetTextoLang("sMsgDemo") & " " & diasRestantes & " " & LANG.GetTextoLang("sMsgDia"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else

            'Hay key, por tanto hay que verificar si tiene contraKey
            'Si hay contraKey, hay que verificar que la key y la contraKey corresponden, puesto que de otra manera es que es un patcheo de la aplicacion
            If Not My.Settings.ContraKey = "" Then
                ' Characters 10 to 12 of ContraKey are checked against characters 10 and 11 of
                ' Key. ContraKey needs at least 15 characters and Key at least 12, or Substring
                ' throws.
                If Not validaContraclave(My.Settings.ContraKey.Substring(10, 5).Substring(0, 3), My.Settings.Key.Substring(10, 2)) Then
                    'No ha superado la contraclave, por tanto, no corresponde y no deja arrancar
                    If bShowMsg Then MessageBox.Show(LANG.GetTextoLang("sMsgAppPirata"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Set before Close so the closing logic can tell this forced close apart from
                    ' a normal exit. The close waits until Show (this runs inside Load) has returned.
                    cierreOblitagorio = True
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                Else
                    ' A matching pair means the copy is registered, so the license button and the
                    ' license status label are hidden.
                    tsbObtenerLicencia.Visible = False
                    tssLicencia.Visible = False
                    Return True
                End If
            Else

                ' There is no ContraKey, so the copy is still on trial. The start time saved on
                ' the first run is parsed the same way as above.
                Dim d As Integer = decryptclue(My.Settings.KeyDate, "pkji").Split(" ")(0).ToString.Split("/")(0)
                Dim m As Integer = decryptclue(My.Settings.KeyDate, "pkji").Split(" ")(0).ToString.Split("/")(1)
                Dim y As Integer = decryptclue(My.Settings.KeyDate, "pkji").Split(" ")(0).ToString.Split("/")(2)

                Dim h As Integer = decryptclue(My.Settings.KeyDate, "pkji").Split(" ")(1).ToString.Split(":")(0)
                Dim min As Integer = decryptclue(My.Settings.KeyDate, "pkji").Split(" ")(1).ToString.Split(":")(1)
                Dim s As Integer = decryptclue(My.Settings.KeyDate, "pkji").Split(" ")(1).ToString.Split(":")(2)

                Dim datef As New Date(y, m, d, h, min, s)
                Dim diasRestantes As Integer = restaDias(datef.AddDays(31), Now)
                ' More than one whole day must remain. For example, if the start was 29 days and
                ' 12 hours ago, 31 days minus that is 1 day and 12 hours, Days gives 1, and the
                ' license dialog opens instead of the message.
                If diasRestantes > 1 Then
                    If bShowMsg Then MessageBox.Show(LANG.GetTextoLang("sMsgDiasRestantesApp") & " " & diasRestantes & " " & LANG.GetTextoLang("sMsgDia"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                Else
                    ' The dialog is opened with True here. The toolbar button opens it with False.
                    Dim formularioLicencia As New frmLicencia(True)
                    formularioLicencia.ShowDialog()
                    ' An OK result closes the window through BeginInvoke, because Close cannot act
                    ' while Load is still running. Any other result leaves the application open.
                    If formularioLicencia.DialogResult = Windows.Forms.DialogResult.OK Then
                        cierreOblitagorio = True
                        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                    End If
                    ' True is returned whichever way the dialog ends, so Load does not raise the
                    ' splash flag after the license dialog.
                    Return True
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns op1 minus op2 in whole days, truncated toward zero. It is negative when op1 is
    ''' earlier; for example, 1.5 days the other way gives -1.
    ''' </summary>
    Private Function restaDias(ByVal op1 As Date, ByVal op2 As Date) As Integer
        Dim d As TimeSpan
        d = op1.Subtract(op2)
        Return d.Days
    End Function

    Public Sub ini()
        ' The splitters are sized before any panel or button is created inside them.
        setParamForm()

        CrearPaneles()
        CrearBotones()
        cargarBotonesToolBar()

        cargarTextoToolBar()

        SetTreeview(Secciones.Usuario)
        cargarMenuContextual()
        cargaGridIni()
        Dim appVersion As String = Aplicacion.APPVersion.Split(".")(0) & "." & Aplicacion.APPVersion.Split(".")(1)
        Me.Text = Aplicacion.APPName & " - " & appVersion
        ' tsbActualizar_Click reads this value to know which grid to reload.
        Me.seccionActiva = Secciones.Usuario 'Por defecto comienza seleccionado Usuarios
        ' Localized texts are applied last, once the panels, buttons and child form above exist.
        CargarTextoControles(Me, LANG.diccLANG, Nothing)
    End Sub

    Private Sub setParamForm()
        ToolStrip.BackColor = colorBarraMenu
        spltAbajo.BackColor = colorBarraMenu
        spltAbajo.Panel2.BackColor = colorBarraMenu
        ' The bottom panel gets exactly the height returned by TamBotonesPanelIzquierdo. If that
        ' value is larger than the splitter, the resulting distance is out of range and
        ' SplitterDistance throws.
        spltAbajo.SplitterDistance = spltAbajo.Height - TamBotonesPanelIzquierdo()
        spltArriba.Panel2.BackColor = colorBarraMenu
        ' The same rule applies to the top splitter, using the height returned by TamPanelTareas.
        spltArriba.SplitterDistance = spltArriba.Height - TamPanelTareas()
    End Sub

    Private Sub cargarMenuContextual()
        tsmiAnyadirArbol.Text = LANG.GetTextoLang("tsmiAnyadir")
        tsmiEditarArbol.Text = LANG.GetTextoLang("tsmiEditar")
        tsmiBorrarArbol.Text = LANG.GetTextoLang("tsmiBorrar")
    End Sub

    Private Sub cargaGridIni()
        'Cargamos el grid de usuarios
        fUsuarios = New frmUsuarios
        ' Each call creates a new users form and docks it inside this MDI parent. ini runs again
        ' after some configuration changes, so a new instance is opened each time.
        fUsuarios.MdiParent = Me
        fUsuarios.Dock = DockStyle.Fill
        fUsuarios.Show()

        'Cargamos los botones de tareas
        Me.btnMnuAccion1.Seleccionado = True
        ' The task links must match the users section that has just opened.
        Call CrearLinkLabels(Secciones.Usuario)
        ' This repeats the gestor restriction that CrearLinkLabels has just applied to the first
        ' task.
        If Aplicacion.Rol = Aplicacion.roles.gestor Then
            lklbAccion1.Enabled = False
            pbAccion1.Enabled = False
        End If
        ' Runs after the links are set, so whatever it changes is not overwritten by
        ' CrearLinkLabels.
        bloquearCargaPersonalSuprema()
        'Cargamos la ayuda correspondiente
        Aplicacion.seccionAyuda = Aplicacion.seccionesAyuda.usuarios
        Aplicacion.subSeccionAyuda = Aplicacion.subSeccionesAyuda.usuario_nuevo
    End Sub

    Private Sub cargarBotonesToolBar()
        'Si el demonio de Biostar esta en funcionamiento habilitamos el botón de acceso a biostar
        If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
            tsbBiostar.Visible = True
            ToolStripSeparator4.Visible = True
            If Not (ConfigAPP.ejecutableBiostar.IndexOf("BioStar.exe") = -1) Then
                tsbBiostar.Enabled = True
            Else
                tsbBiostar.Enabled = False
            End If
        ElseIf ConfigAPP.configInput = ConfigAPP.eConfigInput.BiominiTeclado Then
            tsbBiostar.Visible = False
            ToolStripSeparator4.Visible = False
        End If
    End Sub

    Private Sub cargarTextoToolBar()
        tsbActualizar.Text = LANG.GetTextoLang("tsbActualizar")
        tsbBiostar.Text = LANG.GetTextoLang("tsbBiostar")
        tsbAyuda.Text = LANG.GetTextoLang("tsbAyuda")
    End Sub

    Private Sub tsbActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbActualizar.Click
        ' Only the users and shifts sections reload: first the tree, then the grid of that
        ' section's child form. Every other section does nothing.
        Select Case Me.seccionActiva
            Case Secciones.Usuario
                SetTreeview(Secciones.Usuario)
                fUsuarios.cargarGrid()
            Case Secciones.Turno
                SetTreeview(Secciones.Turno)
                fTurnos.cargarGrid()
        End Select
    End Sub

    Private Sub tsbCalendario_Click(sender As System.Object, e As System.EventArgs) Handles tsbCalendario.Click

        Dim Calendar As frmCalendarioMod
        ' The gestor role opens the calendar form in Vista mode. Every other role gets Edicion.
        If Aplicacion.Rol = Aplicacion.roles.gestor Then
            ' Both modes open the company-level calendar for the current year with the same
            ' arguments. Only the mode differs by role.
            Calendar = New frmCalendarioMod(Modo.Vista, "-1", Now.Year, Departamentos.Nivel.EMPRESA)
        Else
            Calendar = New frmCalendarioMod(Modo.Edicion, "-1", Now.Year, Departamentos.Nivel.EMPRESA)
        End If
        Calendar.ShowDialog()
    End Sub

    Private Sub tsbAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAyuda.Click
        Dim fAyuda As New frmAyuda
        fAyuda.Show()
    End Sub

    Private Sub tsbBiostar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbBiostar.Click
        Try
            ' Starts whatever path is configured. Any exception, such as a missing file or an
            ' empty path, ends in the localized warning instead of propagating.
            Process.Start(ConfigAPP.ejecutableBiostar)
        Catch ex As Exception
            MessageBox.Show(LANG.GetTextoLang("sMsgErrorOpenBiostar"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbAcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAcercaDe.Click
        Dim acercaDe As New frmAcercaDe
        acercaDe.ShowDialog()
    End Sub

    Private Sub tsbObtenerLicencia_Click(sender As System.Object, e As System.EventArgs) Handles tsbObtenerLicencia.Click
        ' Unlike the startup check, an OK result here hides only the license button. The status
        ' label stays as it was.
        Dim formularioLicencia As New frmLicencia(False)
        formularioLicencia.ShowDialog()
        If formularioLicencia.DialogResult = Windows.Forms.DialogResult.OK Then
            tsbObtenerLicencia.Visible = False
        End If
    End Sub

    Private Sub tsbConfiguracion_Click(sender As System.Object, e As System.EventArgs) Handles tsbConfiguracion.Click
        Dim formularioConfig As New frmConfiguracion
        formularioConfig.ShowDialog()
        ' Or evaluates both flags, which is harmless here because they are plain fields of the
        ' closed dialog.
        If formularioConfig.bIdioma Or formularioConfig.bConfiguracionSuprema Then
            ' The tasks are deselected before ini rebuilds the panels.
            DeseleccionarTodos()
            ' A language or input mode change reruns the whole setup so that every text and the
            ' toolbar are reloaded. That setup also builds a new users child form.
            ini()
        End If
        ' An import reloads the attendance grid only if that form has already been created.
        If formularioConfig.bImport And Not (fControlPresencia Is Nothing) Then fControlPresencia.cargarGrid()
    End Sub

    '---------------------------------------------------
    'Función que se encargua actualizar los link labels
    'dependiendo de cada sección del menú
    '---------------------------------------------------
    Private Sub CrearLinkLabels(ByVal section As Integer)
        ' Every link is re-enabled first so that a gestor restriction from an earlier section does
        ' not carry over. Each case then disables what it needs.
        lklbAccion1.Enabled = True
        ' The Enabled reset applies only to the links. The picture boxes keep whatever Enabled
        ' state an earlier call gave them.
        lklbAccion2.Enabled = True
        lklbAccion3.Enabled = True
        lklbAccion4.Enabled = True
        lklbAccion5.Enabled = True
        ' A section value not listed below leaves the texts, images and visibility from the
        ' previous call.
        Select Case section
            'Sección Usuarios
            Case Secciones.Usuario

                lklbAccion1.Visible = True
                lklbAccion1.Text = LANG.GetTextoLang("lklbNuevoUsu")
                ' ForeColor and VisitedLinkColor are given the same RGB value, so a clicked link
                ' keeps its colour.
                lklbAccion1.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion1.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion1.Visible = True
                pbAccion1.Image = Me.imglTareas.Images.Item(imgTareas.nuevo)
                ' The gestor cannot create users. The else branch restores the link for other roles.
                If Aplicacion.Rol = Aplicacion.roles.gestor Then
                    lklbAccion1.Enabled = False
                    pbAccion1.Enabled = False
                Else
                    lklbAccion1.Enabled = True
                    pbAccion1.Enabled = True
                End If


                lklbAccion2.Visible = True
                lklbAccion2.Text = LANG.GetTextoLang("lklbEditarUsuario")
                lklbAccion2.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion2.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion2.Visible = True
                pbAccion2.Image = Me.imglTareas.Images.Item(imgTareas.edit)
                lklbAccion2.Enabled = True
                pbAccion2.Enabled = True

                lklbAccion3.Visible = True
                lklbAccion3.Text = LANG.GetTextoLang("lklbBorrarUsuario")
                lklbAccion3.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion3.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion3.Visible = True
                pbAccion3.Image = Me.imglTareas.Images.Item(imgTareas.borrar)
                lklbAccion3.Enabled = True
                pbAccion3.Enabled = True

                lklbAccion4.Visible = True
                lklbAccion4.Text = LANG.GetTextoLang("lklbExportUsu")
                lklbAccion4.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion4.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion4.Visible = True
                pbAccion4.Image = Me.imglTareas.Images.Item(imgTareas.excel)
                lklbAccion4.Enabled = True
                pbAccion4.Enabled = True

                lklbAccion5.Visible = True
                lklbAccion5.Text = LANG.GetTextoLang("lklbImportUsu")
                lklbAccion5.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion5.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion5.Visible = True
                pbAccion5.Image = Me.imglTareas.Images.Item(imgTareas.transferir)
                lklbAccion5.Enabled = True
                pbAccion5.Enabled = True

                'Sección Dispositivos
            Case Secciones.Dispositivo

                ' The devices section offers a single configuration task.
                lklbAccion1.Visible = True
                lklbAccion1.Text = LANG.GetTextoLang("lklbConfiguracion")
                lklbAccion1.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion5.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion1.Visible = True
                pbAccion1.Image = Me.imglTareas.Images.Item(imgTareas.configuracion)

                ' Tasks 2 to 5 are hidden rather than cleared, so their text and image stay from
                ' the previous section.
                lklbAccion2.Visible = False
                pbAccion2.Visible = False
                lklbAccion3.Visible = False
                pbAccion3.Visible = False
                lklbAccion4.Visible = False
                pbAccion4.Visible = False
                lklbAccion5.Visible = False
                pbAccion5.Visible = False

                'Sección Turnos
            Case Secciones.Turno
                lklbAccion1.Visible = True
                lklbAccion1.Text = LANG.GetTextoLang("lklbNuevoTurno")
                lklbAccion1.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion1.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion1.Visible = True
                pbAccion1.Image = Me.imglTareas.Images.Item(imgTareas.turnos)
                ' The gestor cannot create shifts, and its delete link is disabled below.
                If Aplicacion.Rol = Aplicacion.roles.gestor Then
                    lklbAccion1.Enabled = False
                    pbAccion1.Enabled = False
                End If

                lklbAccion2.Visible = True
                lklbAccion2.Text = LANG.GetTextoLang("lklbEditarTurno")
                lklbAccion2.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion2.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion2.Visible = True
                pbAccion2.Image = Me.imglTareas.Images.Item(imgTareas.edit)

                lklbAccion3.Visible = True
                lklbAccion3.Text = LANG.GetTextoLang("lklbBorrarTurno")
                lklbAccion3.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion3.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion3.Visible = True
                pbAccion3.Image = Me.imglTareas.Images.Item(imgTareas.borrar)
                ' The gestor keeps edit and report in this section but not delete.
                If Aplicacion.Rol = Aplicacion.roles.gestor Then
                    lklbAccion3.Enabled = False
                    pbAccion3.Enabled = False
                End If

                lklbAccion4.Visible = True
                lklbAccion4.Text = LANG.GetTextoLang("lklbCrearRpt")
                lklbAccion4.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion4.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion4.Visible = True
                pbAccion4.Image = Me.imglTareas.Images.Item(imgTareas.excel)

                ' Shifts use only four tasks, so the fifth pair is hidden.
                lklbAccion5.Visible = False
                pbAccion5.Visible = False

                'Sección Calendario
            Case Secciones.Calendario
                lklbAccion1.Visible = True
                lklbAccion1.Text = LANG.GetTextoLang("lklbNuevoCal")
                lklbAccion1.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion1.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion1.Visible = True
                pbAccion1.Image = Me.imglTareas.Images.Item(imgTareas.calendario)
                ' The gestor cannot create or delete calendars.
                If Aplicacion.Rol = Aplicacion.roles.gestor Then
                    lklbAccion1.Enabled = False
                    pbAccion1.Enabled = False
                End If

                lklbAccion2.Visible = True
                lklbAccion2.Text = LANG.GetTextoLang("lklbEditarCal")
                lklbAccion2.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion2.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion2.Visible = True
                pbAccion2.Image = Me.imglTareas.Images.Item(imgTareas.edit)

                lklbAccion3.Visible = True
                lklbAccion3.Text = LANG.GetTextoLang("lklbBorrarCal")
                lklbAccion3.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion3.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion3.Visible = True
                pbAccion3.Image = Me.imglTareas.Images.Item(imgTareas.borrar)
                ' As with shifts, the gestor keeps edit and report for calendars.
                If Aplicacion.Rol = Aplicacion.roles.gestor Then
                    lklbAccion3.Enabled = False
                    pbAccion3.Enabled = False
                End If

                lklbAccion4.Visible = True
                lklbAccion4.Text = LANG.GetTextoLang("lklbCrearRpt")
                lklbAccion4.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion4.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion4.Visible = True
                pbAccion4.Image = Me.imglTareas.Images.Item(imgTareas.excel)

                ' Calendars use only four tasks, so the fifth pair is hidden.
                lklbAccion5.Visible = False
                pbAccion5.Visible = False

            Case Secciones.ControlPresencia

                ' The attendance section has no role check. Export and import stay enabled for
                ' every role.
                lklbAccion1.Visible = True
                lklbAccion1.Text = LANG.GetTextoLang("lklbExportMarcajes")
                lklbAccion1.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion1.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion1.Visible = True
                pbAccion1.Image = Me.imglTareas.Images.Item(imgTareas.excel)

                lklbAccion2.Visible = True
                lklbAccion2.Text = LANG.GetTextoLang("lklbImportMarcajes")
                lklbAccion2.ForeColor = System.Drawing.Color.FromArgb(0, 61, 178)
                lklbAccion2.VisitedLinkColor = System.Drawing.Color.FromArgb(0, 61, 178)
                pbAccion2.Visible = True
                pbAccion2.Image = Me.imglTareas.Images.Item(imgTareas.transferir)

                lklbAccion3.Visible = True
                ' In the attendance section, add, modify and delete are shown but start disabled.
                lklbAccion3.Enabled = False
                lklbAccion3.Text = LANG.GetTextoLang("lklbAñadir")
                pbAccion3.Visible = True
                pbAccion3.Image = Me.imglTareas.Images.Item(imgTareas.nuevo)

                lklbAccion4.Visible = True
                lklbAccion4.Enabled = False
                lklbAccion4.Text = LANG.GetTextoLang("lklbModificar")
                pbAccion4.Visible = True
                pbAccion4.Image = Me.imglTareas.Images.Item(imgTareas.edit)

                lklbAccion5.Visible = True
                lklbAccion5.Enabled = False
                lklbAccion5.Text = LANG.GetTextoLang("lklEliminar")
                pbAccion5.Visible = True
                pbAccion5.Image = Me.imglTareas.Images.Item(imgTareas.borrar)

            ' The reports section shows no tasks, so all five pairs are hidden.
            Case Secciones.Informes
                lklbAccion1.Visible = False
                pbAccion1.Visible = False
                lklbAccion2.Visible = False
                pbAccion2.Visible = False
                lklbAccion3.Visible = False
                pbAccion3.Visible = False
                lklbAccion4.Visible = False
                pbAccion4.Visible = False
                lklbAccion5.Visible = False
                pbAccion5.Visible = False

        End Select
    End Sub

#End Region
End Class
