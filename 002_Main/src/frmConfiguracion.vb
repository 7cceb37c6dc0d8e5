''' <summary>
''' A configuration dialog with five tab pages: database connection status, administrator accounts,
''' mail server settings, general settings (reader input mode and interface language), and
''' attendance import. Each tab fills itself when it is entered or selected. It reloads control
''' texts from the shared language dictionary, and most tabs also point the help section variables
''' at their own area. The current role (Rol) and the demo flag decide which buttons stay enabled.
''' The public flags bIdioma, bConfiguracionSuprema and bImport are cleared on load and set when the
''' language changes, when the reader mode is touched, or when an import runs, so the caller can
''' read them after the dialog closes. sPK carries the selected administrator's user id from the
''' grid's row events to the modify and delete actions.
''' </summary>
Public Class frmConfiguracion

    ''' <summary>
    ''' The values must follow the order of the items in cmbIdioma, because SelectedIndex is
    ''' compared with them directly: index 0 is catalan, 1 is ingles, 2 is español.
    ''' </summary>
    Private Enum idiomas
        catalan
        ingles
        español
    End Enum

    ''' <summary>
    ''' Column positions in the DataTable from Admin.cargarGridAdmin. The grid is indexed by
    ''' position, so reordering those columns would break the headers, the hidden columns and the
    ''' delete guard.
    ''' </summary>
    Private Enum gridAdmin
        userId
        password
        privilege
        especial
    End Enum

    ''' <summary>
    ''' User id of the admin row last entered or double-clicked in dgvAdmin, and the key used by the
    ''' modify and delete actions. It is Nothing until a row is entered.
    ''' </summary>
    Private sPK As String
    ''' <summary>
    ''' True only while btVerificar saves before sending a test mail, so Guardar leaves out its own
    ''' success message.
    ''' </summary>
    Private gTest As Boolean

    Public bIdioma As Boolean
    Public bConfiguracionSuprema As Boolean
    Public bImport As Boolean

#Region "Main"

    ''' <summary>
    ''' Connection testing and viewing stay available in the demo. Only the controls that change
    ''' data or settings are disabled, and nothing re-enables them on this form except btConfig,
    ''' which loadConexion enables only outside the demo.
    ''' </summary>
    Private Sub frmConfiguracion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        CargarTextoControles(Me, diccLANG, Nothing)
        Me.Text = LANG.GetTextoLang("titConfiguracion")
        bIdioma = False
        bConfiguracionSuprema = False
        bImport = False
        cargarIdiomaTabPages()

        If BDDemo Then
            MessageBox.Show("Las opciones de administración están deshabilitadas en la demo.", APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            dgvAdmin.Enabled = False
            btAnyadir.Enabled = False
            btModificar.Enabled = False
            btBorrar.Enabled = False
            btConfig.Enabled = False
            cmbIdioma.Enabled = False
            btGuardar.Enabled = False
            btnImportar.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Tab page captions are set here. The method runs on load and again from recargarFormActual
    ''' after a language change.
    ''' </summary>
    Private Sub cargarIdiomaTabPages()
        Me.tbpConexion.Text = LANG.GetTextoLang("tbpConexion")
        Me.tbpCuentasAdmin.Text = LANG.GetTextoLang("tbpCuentasAdmin")
        Me.tbpCorreo.Text = LANG.GetTextoLang("tbpCorreo")
        Me.tbpGeneral.Text = LANG.GetTextoLang("tbpGeneral")
        Me.tbpControlPresencia.Text = LANG.GetTextoLang("tbpControlPresencia")
    End Sub

#End Region

#Region "Conexión"

    Private Sub tbpConexion_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbpConexion.Enter
        loadConexion()
    End Sub

    Private Sub loadConexion()

        CargarTextoControles(Me, diccLANG, Nothing)

        seccionAyuda = Aplicacion.seccionesAyuda.baseDatos
        subSeccionAyuda = Aplicacion.subSeccionesAyuda.baseDatos_configuracion

        ' Both conditions are evaluated. Only the administrador outside the demo may reconfigure the
        ' connection.
        If Rol = Aplicacion.roles.administrador And Not BDDemo Then
            btConfig.Enabled = True
        End If

        ' The test runs each time the tab is entered, so the indicator shows the state at that
        ' moment rather than the state at load.
        testConexion()

    End Sub

    Private Sub testConexion()

        Dim bBiostar As Boolean
        Dim bConectado As Boolean

        bBiostar = myADO.AbrirConexion(myADO.tBDLista.Biostar)
        ' VB's And does not short-circuit, so the CynoLin connection is tried even when
        ' Biostar fails. The status is green only when both open.
        bConectado = bBiostar And myADO.AbrirConexion(myADO.tBDLista.CynoLin)

        If bConectado Then
            pbEstadoConexion.Image = My.Resources.green_button
            Me.lbEstadoConexion.Text = LANG.GetTextoLang("sMsgConexOK")
        Else
            pbEstadoConexion.Image = My.Resources.red_button
            Me.lbEstadoConexion.Text = LANG.GetTextoLang("sMsgConexKO")
        End If

    End Sub

    ''' <summary>
    ''' frmConfigBD opens modally. The status indicator is not retested afterwards and updates only
    ''' the next time the tab is entered.
    ''' </summary>
    Private Sub btConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btConfig.Click

        Dim oForm As New frmConfigBD(True)
        oForm.ShowDialog()

    End Sub

#End Region

#Region "Cuentas administración"

    ''' <summary>
    ''' Loads when the tab is chosen. Mono raises the page's Enter on every focus move inside it,
    ''' which would reload the grid and reset sPK before a button acts on it.
    ''' </summary>
    Private Sub tbpCuentasAdmin_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcConfig.SelectedIndexChanged
        If tbcConfig.SelectedTab Is tbpCuentasAdmin Then loadCuentasAdmin()
    End Sub

    ''' <summary>
    ''' In eConfigInput.Suprema mode the whole accounts tab is made read-only before the
    ''' role-specific rules are applied.
    ''' </summary>
    Private Sub loadCuentasAdmin()

        CargarTextoControles(Me, diccLANG, Nothing)
        If configInput = eConfigInput.Suprema Then
            ControlesReadOnly(Me, True, tbpCuentasAdmin)
        End If

        seccionAyuda = Aplicacion.seccionesAyuda.administracion
        subSeccionAyuda = Aplicacion.subSeccionesAyuda.administracion_roles

        ' The gestor may view administrators but not add, modify or delete them.
        Select Case Rol
            Case Is = Aplicacion.roles.gestor
                btAnyadir.Enabled = False
                btModificar.Enabled = False
                btBorrar.Enabled = False
        End Select

        ' Assigning the data source raises DataBindingComplete, which already runs
        ' estiloGridAdmin. The explicit call styles the grid again once loading is done.
        cargarGridAdmin()
        estiloGridAdmin()

    End Sub

    Private Sub cargarGridAdmin()
        Dim dt As DataTable = Admin.cargarGridAdmin
        dgvAdmin.DataSource = dt
    End Sub

    ''' <summary>
    ''' Because it handles DataBindingComplete, the styling is reapplied after every rebind from
    ''' add, modify or delete. The password and especial columns are hidden but stay in the table,
    ''' and the delete guard still reads especial.
    ''' </summary>
    Private Sub estiloGridAdmin() Handles dgvAdmin.DataBindingComplete
        dgvAdmin.Columns(gridAdmin.userId).HeaderText = LANG.GetTextoLang("gvcIdAdmin")
        dgvAdmin.Columns(gridAdmin.password).Visible = False
        dgvAdmin.Columns(gridAdmin.privilege).HeaderText = LANG.GetTextoLang("gvcNivelAdmin")
        dgvAdmin.Columns(gridAdmin.especial).Visible = False
    End Sub

    ''' <summary>
    ''' The grid reloads after the modal editor closes, whatever the dialog result, so changes saved
    ''' there show at once.
    ''' </summary>
    Private Sub btAnyadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAnyadir.Click
        Dim oForm As New frmAdministracionMod(BDInterfazLink.Modo.Nuevo)
        oForm.ShowDialog()
        cargarGridAdmin()
    End Sub

    Private Sub btModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btModificar.Click
        Dim oForm As New frmAdministracionMod(BDInterfazLink.Modo.Edicion, sPK)
        oForm.ShowDialog()
        cargarGridAdmin()
    End Sub

    ''' <summary>
    ''' The grid rows are searched for sPK. If that row's especial cell holds "ADMIN", deletion is
    ''' refused before any confirmation is asked. The DBNull test comes first so that a database
    ''' null is never compared with a string.
    ''' </summary>
    Private Sub btBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBorrar.Click

        Dim oForm As New frmAdministracionMod(BDInterfazLink.Modo.Edicion, sPK)

        For Each dgvRow As DataGridViewRow In dgvAdmin.Rows

            If dgvRow.Cells(gridAdmin.userId).Value = sPK Then

                If Not TypeOf (dgvRow.Cells(gridAdmin.especial).Value) Is DBNull Then
                    If dgvRow.Cells(gridAdmin.especial).Value = "ADMIN" Then
                        MessageBox.Show(LANG.GetTextoLang("sMsgNoBorrarAdmin"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If

            End If
        Next


        ' On OK, the account is deleted by key from the CynoLin database through the editor form's
        ' BorrarRegistroPorPK, and the user's language record is removed as well. For example, sPK
        ' "user1" removes both rows for "user1".
        If MessageBox.Show(LANG.GetTextoLang("sMsgBorrar") & " " & sPK & "?", APPName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
            oForm.BorrarRegistroPorPK(sPK, Nothing, myADO.tBDLista.CynoLin)
            Idioma.eliminarRegistro(sPK)
        End If

        cargarGridAdmin()

    End Sub

    ''' <summary>
    ''' Keeps sPK in step with the current row. The local variable shadows the form's dgvAdmin
    ''' field, but both refer to the same grid because only dgvAdmin raises this event.
    ''' </summary>
    Private Sub dgvAdmin_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAdmin.RowEnter
        Dim dgvAdmin As DataGridView = DirectCast(sender, DataGridView)
        sPK = dgvAdmin.Rows(e.RowIndex).Cells(gridAdmin.userId).Value.ToString
    End Sub

    Private Sub dgvAdmin_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAdmin.CellDoubleClick

        Dim dgvAdmin As DataGridView = DirectCast(sender, DataGridView)

        ' sPK is set for every role, so a double-click also works as a selection for the delete
        ' and modify buttons.
        sPK = dgvAdmin.Rows(e.RowIndex).Cells(gridAdmin.userId).Value.ToString

        Select Case Rol

            ' Only the administrador opens the editor on double-click. Other roles just select the row.
            Case Is = Aplicacion.roles.administrador
                Dim oForm As New frmAdministracionMod(BDInterfazLink.Modo.Edicion, sPK)
                oForm.ShowDialog()
                cargarGridAdmin()

        End Select

    End Sub

    'Help

    Private Sub frmConfiguracion_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested


        ' The help form opens non-modally, so the configuration form stays usable.
        Dim oForm As New frmAyuda()
        oForm.Show()

    End Sub

#End Region

#Region "Correo"

    ''' <summary>
    ''' Loads when the tab is chosen, as the accounts tab does: Mono raises the page's Enter on every
    ''' focus move inside it, which would reload the record over what the user typed.
    ''' </summary>
    Private Sub tbpCorreo_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcConfig.SelectedIndexChanged
        If tbcConfig.SelectedTab Is tbpCorreo Then loadCorreo()
    End Sub

    ''' <summary>
    ''' The mail settings are one row: id 1 in table ConfigMAIL. These shared variables are set
    ''' before cargarDatos, whose record calls are given only the tab page and the database.
    ''' </summary>
    Private Sub loadCorreo()

        CargarTextoControles(Me, diccLANG, Nothing)

        seccionAyuda = Aplicacion.seccionesAyuda.correo
        subSeccionAyuda = Aplicacion.subSeccionesAyuda.correo_configuracion

        valorPK = 1
        clavePK = "id"
        TABLA = "ConfigMAIL"

        cargarDatos()

        ' Filling the boxes can raise TextChanged, which sets gModificado. Clearing it after the
        ' load keeps the loaded values from counting as user edits.
        gModificado = False
        gGuardado = False
        gTest = False

        ' The test button stays disabled until a recipient is typed; tbDestinatario_TextChanged
        ' handles that.
        btVerificar.Enabled = False

    End Sub

    ''' <summary>
    ''' Both branches read and show the same record. The gestor branch also locks the tab and
    ''' disables saving.
    ''' </summary>
    Private Sub cargarDatos()

        Dim dt As DataTable

        Select Case Rol
            Case Is = Aplicacion.roles.gestor
                dt = ObtenerRegistroPorPK(tbpCorreo, myADO.tBDLista.CynoLin)
                ShowRegistroBD(Me, dt, tbpCorreo)
                ' The gestor sees the mail settings read-only and cannot save.
                ControlesReadOnly(Me, True, tbpCorreo)
                btGuardar.Enabled = False
            Case Else
                dt = ObtenerRegistroPorPK(tbpCorreo, myADO.tBDLista.CynoLin)
                ShowRegistroBD(Me, dt, tbpCorreo)
        End Select

    End Sub

    ''' <summary>
    ''' Server, user and sender address are required. The two password boxes only have to match, so
    ''' leaving both empty passes. "abc" against "abd" fails with sMsgPassword.
    ''' </summary>
    Private Function validaForm() As Boolean

        If tbServidor.Text = "" Or tbUsuario.Text = "" Or tbEmail.Text = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgCampoVacio"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        ElseIf Not tbPassword.Text = tbPassword2.Text Then
            MessageBox.Show(LANG.GetTextoLang("sMsgPassword"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' The record is written only when validation passes. The success message is skipped while
    ''' gTest is set, so a test send shows one result message instead of two.
    ''' </summary>
    Private Sub Guardar()
        If validaForm() Then
            ActualizarRegistroPorPK(tbpCorreo, myADO.tBDLista.CynoLin)
            If Not gTest Then
                MessageBox.Show(LANG.GetTextoLang("sMsgRegAct"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        gGuardado = True
    End Sub

    ''' <summary>
    ''' Validates the form, requires a recipient, saves the settings, and then sends a test mail
    ''' from tbEmail to tbDestinatario. Saving first means the send uses what is on screen rather
    ''' than what was last stored.
    ''' </summary>
    Private Sub btVerificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVerificar.Click

        Dim bodyMessage As String
        Dim subjectMessage As String
        Dim To_ As String

        If Not validaForm() Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        To_ = tbDestinatario.Text

        If To_ = "" Then
            Me.Cursor = Cursors.Default
            MessageBox.Show(LANG.GetTextoLang("sMsgMailInvalido"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If


        subjectMessage = LANG.GetTextoLang("sMsgSubject")
        bodyMessage = LANG.GetTextoLang("sMsgBody")

        gTest = True
        Guardar()

        ' enviarMail's result goes through CBool. On failure the text shown comes from the shared
        ' sMessage, not from a language key.
        If CBool(enviarMail(tbEmail.Text, To_, subjectMessage, bodyMessage, "")) Then
            MessageBox.Show(LANG.GetTextoLang("sMsgEnvioMailOk"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
        Else
            Me.Cursor = Cursors.Default
            MessageBox.Show(sMessage, APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Cleared so that a later manual save shows its confirmation again.
        gTest = False

    End Sub

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Guardar()
    End Sub

    Private Sub textBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbEmail.TextChanged, tbPassword2.TextChanged, _
          tbPassword.TextChanged, tbServidor.TextChanged, tbUsuario.TextChanged
        gModificado = True
    End Sub

    ''' <summary>
    ''' An empty recipient disables the test button. A recipient of spaces only still enables it,
    ''' but btVerificar_Click rejects only an empty string.
    ''' </summary>
    Private Sub tbDestinatario_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDestinatario.TextChanged
        If tbDestinatario.Text.Length > 0 Then
            btVerificar.Enabled = True
        Else
            btVerificar.Enabled = False
        End If
    End Sub

#End Region

#Region "General"

    Private Sub tbpGeneral_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcConfig.SelectedIndexChanged
        If tbcConfig.SelectedTab Is tbpGeneral Then loadGeneral()
    End Sub


#Region "Configuración reloj"


    ''' <summary>
    ''' Choosing this option puts the stored ejecutableBiostar path back in the box. A path that was
    ''' typed but not applied is replaced when the user switches back.
    ''' </summary>
    Private Sub rbSuprema_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSuprema.CheckedChanged
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        If rb.Checked Then
            tbRutaBiostar.ReadOnly = False
            tbRutaBiostar.Text = ejecutableBiostar
            btBuscar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Click is raised only by the user, not when cargarConfiguracionSuprema sets Checked in code.
    ''' So the flag records user interaction and not loading.
    ''' </summary>
    Private Sub rbSuprema_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbSuprema.Click
        bConfiguracionSuprema = True
    End Sub

    Private Sub rbBiominiTeclado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBiominiTeclado.CheckedChanged
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        If rb.Checked Then
            tbRutaBiostar.ReadOnly = True
            btBuscar.Enabled = False
        End If
    End Sub

    Private Sub rbBiominiTeclado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbBiominiTeclado.Click
        bConfiguracionSuprema = True
    End Sub


    ''' <summary>
    ''' Each checked mode is tested, and configInput changes only if its test succeeds.
    ''' bConfiguracionSuprema is set even when the test fails.
    ''' </summary>
    Private Sub btAplicarConfiguracion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAplicarConfiguracion.Click

        Dim bSuprema As Boolean
        Dim bCynoLin As Boolean

        Dim sMsj As String

        bConfiguracionSuprema = True

        If rbSuprema.Checked Then
            bSuprema = testConexionBiostar()
            If bSuprema Then
                configInput = eConfigInput.Suprema
                ' The typed path is stored only after the connection test succeeds.
                ejecutableBiostar = tbRutaBiostar.Text
            Else
                sMsj = LANG.GetTextoLang("sMsgErrorConfigBiostar")
                MessageBox.Show(sMsj, APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        If rbBiominiTeclado.Checked Then
            bCynoLin = testConexionCynoLin()
            If bCynoLin Then
                configInput = eConfigInput.BiominiTeclado
            Else
                sMsj = LANG.GetTextoLang("sMsgErrorConfigD2")
                MessageBox.Show(sMsj, APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Cancel leaves the path as it was. A chosen file is stored in ejecutableBiostar at once,
    ''' before Apply is pressed or any test is run.
    ''' </summary>
    Private Sub btBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBuscar.Click

        Dim ofDialog As New OpenFileDialog()
        Dim dr As DialogResult

        With ofDialog
            .Title = LANG.GetTextoLang("sMsgSelectRutaBiostar")
            .FileName = "Biostar.exe"
            .Filter = "Archivos ejecutables (*.exe)|*.exe"
            .DefaultExt = "exe"
        End With

        dr = ofDialog.ShowDialog()
        If Not (dr = Windows.Forms.DialogResult.OK) Then
            Exit Sub
        End If

        tbRutaBiostar.Text = ofDialog.FileName
        ejecutableBiostar = tbRutaBiostar.Text

    End Sub

#End Region


#Region "Idioma"

    ''' <summary>
    ''' Maps the combo index to a language code, stores it per session user, switches the
    ''' application language and re-texts this form.
    ''' </summary>
    Private Sub btCambiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAplicar.Click

        Dim newIdioma As String

        Select Case cmbIdioma.SelectedIndex
            Case idiomas.catalan
                newIdioma = "CAT"
            Case idiomas.ingles
                newIdioma = "EN"
            Case idiomas.español
                newIdioma = "ES"
        End Select

        ' existeUsuario chooses between insert and update, so each session user keeps a single
        ' language row.
        If Not Idioma.existeUsuario(usuarioSesion) Then
            Idioma.insertarRegistro(usuarioSesion, newIdioma)
        Else
            Idioma.actualizaRegistro(usuarioSesion, newIdioma)
        End If

        Dim sentencia As String
        myADO.RunSQL(sentencia, myADO.tBDLista.CynoLin)

        ' LangApp must change before recargarFormActual, because that method reads every text
        ' through LANG.GetTextoLang.
        LANG.LangApp = newIdioma
        recargarFormActual()

        bIdioma = True

    End Sub

#End Region


    Private Sub loadGeneral()

        CargarTextoControles(Me, diccLANG, Nothing)

        cargarConfiguracionSuprema()
        cargarIdiomaInicial()

    End Sub

    ''' <summary>
    ''' Setting Checked raises CheckedChanged, which applies the same path and button settings
    ''' again. Any other configInput value leaves the radios and controls untouched.
    ''' </summary>
    Private Sub cargarConfiguracionSuprema()
        If configInput = eConfigInput.Suprema Then
            rbSuprema.Checked = True
            tbRutaBiostar.ReadOnly = False
            tbRutaBiostar.Text = ejecutableBiostar
            btBuscar.Enabled = True
        ElseIf configInput = eConfigInput.BiominiTeclado Then
            rbBiominiTeclado.Checked = True
            tbRutaBiostar.ReadOnly = True
            btBuscar.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' An unrecognised LangApp code leaves the combo selection unchanged.
    ''' </summary>
    Private Sub cargarIdiomaInicial()
        Select Case LANG.LangApp
            Case "ES"
                cmbIdioma.SelectedIndex = idiomas.español
            Case "EN"
                cmbIdioma.SelectedIndex = idiomas.ingles
            Case "CAT"
                cmbIdioma.SelectedIndex = idiomas.catalan
        End Select
    End Sub

    ''' <summary>
    ''' Re-texts the controls, tab captions and title in the current language, then repaints four of
    ''' the pages.
    ''' </summary>
    Private Sub recargarFormActual()
        CargarTextoControles(Me, diccLANG, Nothing)
        cargarIdiomaTabPages()
        Me.Text = LANG.GetTextoLang("titConfiguracion")
        Me.tbpConexion.Refresh()
        Me.tbpCuentasAdmin.Refresh()
        Me.tbpCorreo.Refresh()
        Me.tbpGeneral.Refresh()
    End Sub

    ''' <summary>
    ''' Works only as a connection test. It does not keep or use the connection.
    ''' </summary>
    Private Function testConexionCynoLin() As Boolean
        Return myADO.AbrirConexion(myADO.tBDLista.CynoLin)
    End Function

    ''' <summary>
    ''' Opens the reader's catalog itself: AbrirConexion takes Biostar as the current mode's
    ''' catalog, which is CynoLin until Suprema is applied.
    ''' </summary>
    Private Function testConexionBiostar() As Boolean
        Try
            Using cn As New Data.SqlClient.SqlConnection(ConfigBD.StringConexionBDBiostar)
                cn.Open()
            End Using
            Return True
        Catch
            Return False
        End Try
    End Function


#End Region

#Region "Control Presencia"


    ''' <summary>
    ''' Unlike the account, mail and general tabs, this one loads on Enter. Its load only re-texts
    ''' the controls.
    ''' </summary>
    Private Sub tbpControlPresencia_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbpControlPresencia.Enter
        loadControlPresencia()
    End Sub

    Private Sub loadControlPresencia()

        CargarTextoControles(Me, diccLANG, Nothing)

    End Sub


    ''' <summary>
    ''' After confirmation, the selected days are imported as whole days. A Desde value of any day
    ''' at 10:15 becomes 00:00:00 of that day, and Hasta becomes 23:59:59 of its own day.
    ''' </summary>
    Private Sub btnImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportar.Click

        Dim msg As String

        msg = LANG.GetTextoLang("sMsgConfirmImport")
        If MessageBox.Show(msg, APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            Dim dDesde As Date
            Dim dHasta As Date

            dDesde = New Date(Me.dtpDesde.Value.Year, Me.dtpDesde.Value.Month, Me.dtpDesde.Value.Day)
            dHasta = New Date(Me.dtpHasta.Value.Year, Me.dtpHasta.Value.Month, Me.dtpHasta.Value.Day)
            dHasta = dHasta.AddHours(23).AddMinutes(59).AddSeconds(59)

            ' Existing punches in the range are deleted before the import, so importing the same
            ' range again replaces the data instead of duplicating it.
            EliminarMarcajes(dDesde, dHasta)
            ImportarMarcajes(dDesde, dHasta)
            MessageBox.Show("Importación finalizada con éxito", APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            bImport = True
        End If

    End Sub
#End Region

End Class
