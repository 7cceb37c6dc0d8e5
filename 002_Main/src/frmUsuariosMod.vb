Public Class frmUsuariosMod

#Region "New & Ini"

    Sub New(ByVal modo As Integer)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Call Ini(modo)
    End Sub

    ''' <summary>
    ''' Edit and view modes use this constructor. valorPK is what ObtenerRegistroPorPK reads the
    ''' record by.
    ''' </summary>
    Sub New(ByVal modo As Integer, ByVal sValorPK As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Call Ini(modo)

        ' Copiamos el valor de la PK...
        valorPK = sValorPK
    End Sub

    Private Sub Ini(ByVal modo As Integer)
        Me.TABLA = "TB_USER"

        ' Indicamos el nombre del campo PK (debe ser integer!)
        clavePK = "nUserIdn"

        ' Obtenemos el modo (alta, modificación o baja)
        modoForm = modo
    End Sub

#End Region

#Region "FUNCIONES"

    Private Sub cargarComboBox()
        Dim dtDatos As DataTable
        ' Cargamos Departamentos
        dtDatos = Departamentos.cargarDeptComboUsuario()
        Me.cmbDepartamento.DataSource = dtDatos
        Me.cmbDepartamento.DisplayMember = "sDept"
        Me.cmbDepartamento.ValueMember = "nDeptId"
    End Sub

    Private Sub cargarValorComboBox()
        Dim dtDatos As DataTable

        If modoForm <> Modo.Nuevo Then
            dtDatos = ObtenerRegistroPorPK(Nothing, myADO.tBDLista.Biostar)
            ' Rows(0) assumes the record for valorPK exists. New mode is skipped because it has no
            ' key yet.
            Me.cmbDepartamento.SelectedValue = dtDatos.Rows(0)("nDepartmentIdn")
        End If
    End Sub
#End Region

#Region "VALIDACION DE FORMULARIO"
    Private Function validaForm() As Boolean

        ' Comprobamos que el nombre es obligatorio.
        If Me.tbNombre.Text = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgCampoNombreOblig"),
                            Aplicacion.APPName,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
            Return False
        End If

        ' Comprobamos que el código es obligatorio.
        If Me.tbUserId.Text = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgCampoCodigoOblig"),
                            Aplicacion.APPName,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function
#End Region

#Region "EVENTOS"

    Private Sub frmUsuariosMod_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' COMBOBOX
        Call cargarComboBox()

        ' CARGAMOS EL IDIOMA DEL FORMULARIO
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)

        ' ajustamos al nivel de configuración...
        If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
            Me.tbObservaciones.BDCampo = ""
        End If

        Select Case modoForm
            Case Modo.Edicion

                'Si estamos en modo edición, obtenemos los valores de los campos para cada control
                BDInterfazLink.ShowRegistroBD(Me, Me.ObtenerRegistroPorPK(Nothing, myADO.tBDLista.Biostar), Nothing)

                ' This copies the loaded code into the unbound masked box so it is shown.
                Me.mtbCodigo.Text = Me.tbUserId.Text

                ' Si hay información en la fecha de alta o baja la asignamos al DTP
                If Me.tbStartDate.Text <> "" Then
                    Me.dtpFechaAlta.Value = Me.tbStartDate.Text
                End If

                ' Mono does not tick the leave date's check box when its Value is set.
                If Me.tbEndDate.Text <> "" Then
                    Me.dtpFechaBaja.Value = Me.tbEndDate.Text
                    Me.dtpFechaBaja.Checked = True
                End If

                ' TITULO del formulario
                Me.Text = LANG.GetTextoLang("titUsuariosModEdicion") ' "Modificación de Usuario"

            Case Modo.Vista

                BDInterfazLink.ShowRegistroBD(Me, Me.ObtenerRegistroPorPK(Nothing, myADO.tBDLista.Biostar), Nothing)

                ' Deshabilitamos el botón añadir departamento
                Me.pbAddDept.Visible = False

                Me.mtbCodigo.Text = Me.tbUserId.Text

                ' FECHA en segundos desde 1970
                If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
                    ' Under Suprema, both date fields hold seconds since 1970. For example, 86400
                    ' is one day after the start of 1970. A date not stored leaves its picker as
                    ' it is.
                    If Me.tbStartDate.Text <> "" Then Me.dtpFechaAlta.Value = New Date(1970, 1, 1).AddSeconds(Me.tbStartDate.Text)
                    If Me.tbEndDate.Text <> "" Then Me.dtpFechaBaja.Value = New Date(1970, 1, 1).AddSeconds(Me.tbEndDate.Text)
                Else
                    ' As in edit mode, the stored dates.
                    If Me.tbStartDate.Text <> "" Then Me.dtpFechaAlta.Value = Me.tbStartDate.Text
                    If Me.tbEndDate.Text <> "" Then
                        Me.dtpFechaBaja.Value = Me.tbEndDate.Text
                        Me.dtpFechaBaja.Checked = True
                    End If
                End If

                ' Forzamos la situación de readonly
                BDInterfazLink.ControlesReadOnly(Me, True, Nothing)
                Me.mtbCodigo.ReadOnly = True

                ' In view mode every other input is locked, and Cancel is the only way to close.
                Me.btCancelar.Enabled = True 'Botón Cancelar como OK.
                Me.cmbDepartamento.Enabled = False
                Me.dtpFechaAlta.Enabled = False
                Me.dtpFechaBaja.Enabled = False
                Me.pbAddDept.Enabled = False

                ' TITULO del formulario
                Me.Text = LANG.GetTextoLang("titUsuariosModVista") ' "Consulta de Usuarios"

            Case Modo.Nuevo
                ' TITULO del formulario
                Me.Text = LANG.GetTextoLang("titUsuariosModNuevo") ' "Añadir Usuario"
                ' New users default to a start date of 1 January of the current year.
                Me.dtpFechaAlta.Value = New Date(Now.Year, 1, 1)
        End Select
    End Sub

    Private Sub btGuardar_Click(sender As Object, e As EventArgs) Handles btGuardar.Click
        Dim dYearFechaAlta As Integer
        Dim dYearFechaBaja As Integer
        Dim bAltaDate As Boolean = False
        Dim bBajaDate As Boolean = False

        If validaForm() Then
            ' Si venimos de edicion, comprobamos las fechas para saber si debemos
            ' recalcular la prorrata de vacaciones del año de la fecha afectada.
            ' En modo nuevo no procede, el alta en la BD de la aplicación es posterior a la fecha de alta del
            ' usuario. Una será cuando se cargue la incidencia de vacaciones o al poner en marcha el proceso
            ' de actualización de vacaciones.
            If modoForm = Modo.Edicion Then
                ' These comparisons read the dates as loaded from the record, so they must run
                ' before tbStartDate and tbEndDate are overwritten from the pickers below.
                If Me.tbStartDate.Text <> "" And Me.tbStartDate.Text <> Me.dtpFechaAlta.Value.ToString Then
                    bAltaDate = True
                    dYearFechaAlta = Convert.ToDateTime(Me.tbStartDate.Text).Year
                End If

                ' A leave date that is newly set has an empty stored value, so its previous year
                ' is recorded as 0.
                If (Me.dtpFechaBaja.Checked And Me.tbEndDate.Text <> Me.dtpFechaBaja.Value.ToString) Then
                    bBajaDate = True
                    If Me.tbEndDate.Text <> "" Then
                        dYearFechaBaja = Convert.ToDateTime(Me.tbEndDate.Text).Year
                    Else
                        dYearFechaBaja = 0
                    End If
                End If

                ' Clearing an existing leave date also triggers the holiday recalculation.
                If Not Me.dtpFechaBaja.Checked And Me.tbEndDate.Text <> "" Then
                    bBajaDate = True
                    dYearFechaBaja = Convert.ToDateTime(Me.tbEndDate.Text).Year
                End If
            End If

            ' Forzamos la transformación al estándar BD De hora.
            ' Campo en texto (para ser interpretado de modo genérico en objeto dinámico).
            Me.tbStartDate.Text = Me.dtpFechaAlta.Value
            If Me.dtpFechaBaja.Checked Then
                Me.tbEndDate.Text = Me.dtpFechaBaja.Value
            Else
                ' An unchecked leave picker is saved as the text NULL; this field is the only date
                ' field with BDAllowNull set.
                Me.tbEndDate.Text = "NULL"
            End If

            ' ---------------------------------------------------------------
            ' PASO 2
            ' Guardamos cambios en la entidad / o creamos un registro como nueva entidad
            ' ---------------------------------------------------------------
            Select Case modoForm
                Case Modo.Edicion

                    ' Guardamos a base de datos
                    ActualizarRegistroPorPK(Nothing, myADO.tBDLista.Biostar)

                    ' Actualizamos la prorrata de vacaciones
                    If bAltaDate Then
                        Calendarios.ActualizarProrrataVacaciones(dtpFechaAlta.Value.Year, tbPK.Text)
                        ' When the start date moves into another year, both years are
                        ' recalculated. For example, moving it from year 1 to year 2 updates year
                        ' 2 first and then year 1.
                        If dtpFechaAlta.Value.Year <> dYearFechaAlta Then
                            Calendarios.ActualizarProrrataVacaciones(dYearFechaAlta, tbPK.Text)
                        End If
                    End If

                    ' Actualizamos la prorrata de vacaciones
                    If bBajaDate Then
                        Calendarios.ActualizarProrrataVacaciones(dtpFechaBaja.Value.Year, tbPK.Text)
                        ' A dYearFechaBaja of 0 means there was no earlier leave date, so only the
                        ' new year is recalculated.
                        If dtpFechaBaja.Value.Year <> dYearFechaBaja And dYearFechaBaja <> 0 Then
                            Calendarios.ActualizarProrrataVacaciones(dYearFechaBaja, tbPK.Text)
                        End If
                    End If

                    ' Confirmación
                    MessageBox.Show(LANG.GetTextoLang("sMsgRegAct"),
                                    Aplicacion.APPName,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Asterisk)

                Case Modo.Nuevo

                    ' Guardamos a base de datos
                    InsertarRegistro(Nothing, myADO.tBDLista.Biostar)

                    ' Confirmación
                    MessageBox.Show(LANG.GetTextoLang("sMsgRegAdd"),
                                    Aplicacion.APPName,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Asterisk)

            End Select

            ' The code is saved. Mono validates every box when a form closes, so without this a new
            ' employee's own code is refused as a duplicate and the dialog stays open.
            Me.mtbCodigo.CausesValidation = False
            ' Cerramos el formulario
            Me.Close()
        End If
    End Sub

    Private Sub btCancelar_Click(sender As Object, e As EventArgs) Handles btCancelar.Click
        ' Cerramos el formulario
        Me.Close()
    End Sub

    Private Sub mtbCodigo_Validated(sender As Object, e As EventArgs) Handles mtbCodigo.Validated
        ' The masked box is not a bound field. Copying its text here is what makes the code reach
        ' tbUserId, which validaForm checks and the save writes.
        Me.tbUserId.Text = Me.mtbCodigo.Text

    End Sub

    Private Sub mtbCodigo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mtbCodigo.Validating
        ' Comprobamos que no existe el código del usuario
        Dim sPK As String

        If modoForm = Modo.Nuevo Then
            ' A new record has no key yet, so -1 is passed in its place.
            sPK = "-1"
        Else
            sPK = Me.tbPK.Text
        End If

        If Usuarios.ExisteCodigoUsuario(Me.mtbCodigo.Text, sPK) Then
            ' El código ya existe para otro usuario
            MessageBox.Show(LANG.GetTextoLang("sMsgCampoCodigoDuplicado"),
                            Aplicacion.APPName,
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Exclamation)
            ' Cancelling keeps focus in the code box, and Validated does not fire, so tbUserId
            ' never receives a duplicate code.
            e.Cancel = True
        End If
    End Sub

    Private Sub pbAddDept_Click(sender As Object, e As EventArgs) Handles pbAddDept.Click
        ' Llamamos al formulario modal de departamentos para que el usuario cree uno
        Dim ModuloDepartamentos As New frmDepartamento

        ' Llamamos al formulario modal para que registre departamentos
        ModuloDepartamentos.ShowDialog()

        ' COMBOBOX
        ' Al volver cargamos el combo-box y asignamos el valor si lo hubiera
        Call cargarComboBox()
        ' This reselects the department stored in the database, not the one picked but not yet
        ' saved. In new mode the selection is left as the reload sets it.
        Call cargarValorComboBox()
    End Sub
#End Region

End Class
