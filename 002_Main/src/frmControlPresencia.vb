''' <summary>
''' Shows clock-in punches imported from a keypad device, and switches between two views held in
''' modoCP: marcaje, which lists raw punches that can be added, edited and deleted, and informe,
''' which lists per-day rows with hours, time away and balance plus grand totals and can be printed
''' through ReportViewer1. The department combo fills the worker combo, and both combos plus the two
''' date pickers build a DataView RowFilter in crearFiltroGrid that cargarGrid applies after loading
''' the table for the current mode. estiloGrid must run after every binding because it hides and
''' orders columns by position, using gColsMarcaje or gColsInforme as the mode requires. Every edit
''' opens frmMarcajesMod modally and then reloads the grid. A timer re-imports punches from the
''' keypad on each tick and reloads the grid.
''' </summary>
Public Class frmControlPresencia
    ''' <summary>
    ''' Column positions in the punch table from CargarGridTB_EVENT_LOG; estiloGrid and the edit
    ''' handlers index cells by these values, so the order must follow that table's columns.
    ''' </summary>
    Private Enum gColsMarcaje
        Id
        CodUsuario
        Tipo
        Fecha
        FechaTexto
        NombreUsuario
        CodDepartamento
        TipoMarcaje
    End Enum
    ''' <summary>
    ''' Column positions in the informe table.
    ''' </summary>
    Private Enum gColsInforme
        Id
        CodUsuario
        Fecha
        FechaTexto
        NombreUsuario
        CodDepartamento
        Entrada
        Salida
        Horas
        Fuera
        Saldo
        Incidencia
        TextoIncidencia
    End Enum
    ''' <summary>
    ''' Indexes into cmsGrid.Items, so the order must follow the menu's item order.
    ''' </summary>
    Private Enum itemsCmsGrid
        Añadir
        Editar
        Borrar
    End Enum
    Private Enum modosCP
        marcaje
        informe
    End Enum
    ''' <summary>
    ''' Shared by loading, styling and every edit handler: it decides which column enum applies,
    ''' whether editing is allowed and whether the totals are shown.
    ''' </summary>
    Private modoCP As modosCP

    Private Sub frmControlPresencia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Cargamos los textos de la interfaz tras el Inicializar....
        CargarTextoControles(Me, LANG.diccLANG, Nothing)
        dgvMarcajes.ContextMenuStrip = cmsGrid

        ' Importing before the first grid load lets punches taken since the last import appear at
        ' once.
        importarMarcajesTeclado()

        'Timer activado para realizar importaciones automáticas de marcajes desde el teclado
        timerImport.Interval = 300000 'ms = 5 minutos
        timerImport.Start()

        lbCaptionForm.Text = TituloForm & " - " & LANG.GetTextoLang("lbMarcaje")

        modoCP = modosCP.marcaje
        lbTotalHoras.Visible = False
        tbTotalHoras.Visible = False
        lbTotalFuera.Visible = False
        tbTotalFuera.Visible = False
        lbTotalSaldo.Visible = False
        tbTotalSaldo.Visible = False

        ' The default range runs from the first of the current month to today, so on 14 March it
        ' covers 1 to 14 March.
        dtpHasta.Value = Today
        dtpDesde.Value = New Date(Today.Year, Today.Month, 1)

        cargarMenuContextual()
        ' The combos must be filled before cargarGrid, which exits with a warning when
        ' cmbTrabajador has no selected value.
        cargarCombos()
        cargarGrid()
        estiloGrid()
        AddEntradasDiccFiltro()

        'Mostrar SplashScreen específica del formulario
        Dim parent As frmMain = Me.ParentForm
        If parent.bShowSplashControlHorario Then
            Dim frmSplash As New frmSplashControlPresencia
            frmSplash.ShowDialog()
        End If

        ' The keypad download button shows only when comprobarRegistroApp(False) returns False.
        btnObtenerTeclado.Visible = Not parent.comprobarRegistroApp(False)
    End Sub
    Public Sub cargarCombos()

        cmbDepartamento.ValueMember = "nDepartmentIdn"
        cmbDepartamento.DisplayMember = "sName"

        ' A row with id 0 is put first to stand for all departments; crearFiltroGrid and
        ' crearFiltroReportView add no department condition when 0 is selected.
        Dim dtDept As DataTable = Departamentos.cargarArbolDept("0", Nothing)
        Dim drDept As DataRow = dtDept.NewRow
        drDept.Item("nDepartmentIdn") = 0
        drDept.Item("sName") = LANG.GetTextoLang("sMsgTodos")
        dtDept.Rows.InsertAt(drDept, 0)
        cmbDepartamento.DataSource = dtDept

    End Sub
    ''' <summary>
    ''' Fills the worker combo for the selected department. The "all" row with id -1 is added only
    ''' when there is more than one worker, so with a single worker that worker is selected and the
    ''' filter uses CodUsuario. With no workers, SelectedValue stays Nothing and cargarGrid refuses
    ''' to load.
    ''' </summary>
    Protected Overrides Sub CambioDepartamento()

        Dim dtEmpl As DataTable = Departamentos.cargarUsuariosDepartamento(cmbDepartamento.SelectedValue)
        If dtEmpl.Rows.Count > 1 Then
            Dim drEmpl As DataRow = dtEmpl.NewRow
            drEmpl.Item("nUserIdn") = "-1"
            drEmpl.Item("sUserName") = LANG.GetTextoLang("sMsgTodos")
            dtEmpl.Rows.InsertAt(drEmpl, 0)
        End If

        cmbTrabajador.DataSource = dtEmpl
        cmbTrabajador.ValueMember = "nUserIdn"
        cmbTrabajador.DisplayMember = "sUserName"
    End Sub

    Public Sub AddEntradasDiccFiltro()

        Dim stCampoFiltro As stCampoFiltro
        stCampoFiltro = New stCampoFiltro

        ' Cleared first so a repeated call starts from an empty filter list and adds sUserName
        ' only once.
        diccFiltroGrid.Clear()

        stCampoFiltro.NombreCampo = "sUserName"
        stCampoFiltro.TipoCampo = myADO.tBDTipo.Texto
        diccFiltroGrid.Add(stCampoFiltro.NombreCampo, stCampoFiltro)

    End Sub
    Private Sub cargarMenuContextual()
        cmsGrid.Items(itemsCmsGrid.Añadir).Text = LANG.GetTextoLang("tsmiAnyadir")
        cmsGrid.Items(itemsCmsGrid.Editar).Text = LANG.GetTextoLang("tsmiEditar")
        cmsGrid.Items(itemsCmsGrid.Borrar).Text = LANG.GetTextoLang("tsmiBorrar")
    End Sub
    Public Sub cargarGrid()

        If cmbTrabajador.SelectedValue Is Nothing Then
            MessageBox.Show("Seleccione primero un empleado", APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Select Case modoCP
            Case modosCP.marcaje
                ' In marcaje mode the event log is loaded, and dates, worker and department are
                ' then narrowed in memory by the RowFilter.
                dvGrid = CargarGridTB_EVENT_LOG.DefaultView
                dvGrid.RowFilter = crearFiltroGrid()
                dgvMarcajes.DataSource = dvGrid
            Case modosCP.informe
                ' In informe mode the table is built from the combo values and dates, and the same
                ' RowFilter is still applied. estiloSaldo and calcularHorasTotales read grid
                ' cells, so they must run after DataSource is set.
                dvGrid = CargarGridInforme(cmbTrabajador.SelectedValue, cmbDepartamento.SelectedValue, dtpDesde.Value, dtpHasta.Value).DefaultView
                dvGrid.RowFilter = crearFiltroGrid()
                dgvMarcajes.DataSource = dvGrid
                estiloSaldo()
                calcularHorasTotales()
        End Select
        ' Mono makes new columns each time DataSource is set, so the style is applied again.
        estiloGrid()

    End Sub
    ''' <summary>
    ''' Builds a DataView RowFilter expression. # date literals are written as MM/dd/yyyy with
    ''' whole-day bounds, so 1 to 14 March 2024 gives "Fecha &gt;= #03/01/2024 00:00:00# AND Fecha
    ''' &lt;= #03/14/2024 23:59:59#".
    ''' </summary>
    Private Function crearFiltroGrid() As String

        Dim str As String

        Dim fecha1 As String = String.Format("{0:MM/dd/yyyy}", dtpDesde.Value) & " 00:00:00"
        Dim fecha2 As String = String.Format("{0:MM/dd/yyyy}", dtpHasta.Value) & " 23:59:59"

        str = "Fecha >= #" & fecha1 & "# AND Fecha <= #" & fecha2 & "#"

        ' A specific worker takes precedence over the department. Otherwise the selected
        ' department and every id returned by cargarArbolDept for it are ORed together. For
        ' example, 5 with a tree of 7 and 9 gives " AND (nDepartmentIdn = 5 OR nDepartmentIdn = 7
        ' OR nDepartmentIdn = 9)".
        If cmbTrabajador.SelectedValue <> -1 Then
            str &= " AND CodUsuario = " & cmbTrabajador.SelectedValue
        ElseIf cmbDepartamento.SelectedValue <> 0 Then
            Dim sIdDept As String = cmbDepartamento.SelectedValue
            Dim dtDept As DataTable = Departamentos.cargarArbolDept(sIdDept, Nothing)
            str &= " AND (nDepartmentIdn = " & sIdDept
            For num = 0 To dtDept.Rows.Count - 1
                sIdDept = dtDept.Rows(num).Item("nDepartmentIdn").ToString
                str &= " OR nDepartmentIdn = " & sIdDept
            Next
            str &= ")"
        End If

        Return str

    End Function
    ''' <summary>
    ''' Same worker and department rules as crearFiltroGrid, but the dates are yyyyMMdd strings in
    ''' single quotes, since the result goes to CargarReportViewer rather than to a DataView.
    ''' </summary>
    Private Function crearFiltroReportView() As String

        Dim str As String

        Dim fecha1 As String = String.Format("{0:yyyyMMdd}", dtpDesde.Value) & " 00:00:00"
        Dim fecha2 As String = String.Format("{0:yyyyMMdd}", dtpHasta.Value) & " 23:59:59"

        str = "Fecha >= '" & fecha1 & "' AND Fecha <= '" & fecha2 & "'"

        If cmbTrabajador.SelectedValue <> -1 Then
            str &= " AND CodUsuario = " & cmbTrabajador.SelectedValue
        ElseIf cmbDepartamento.SelectedValue <> 0 Then
            Dim sIdDept As String = cmbDepartamento.SelectedValue
            Dim dtDept As DataTable = Departamentos.cargarArbolDept(sIdDept, Nothing)
            str &= " AND (nDepartmentIdn = " & sIdDept
            For num = 0 To dtDept.Rows.Count - 1
                sIdDept = dtDept.Rows(num).Item("nDepartmentIdn").ToString
                str &= " OR nDepartmentIdn = " & sIdDept
            Next
            str &= ")"
        End If

        Return str

    End Function
    Private Sub estiloGrid()

        dgvMarcajes.EnableHeadersVisualStyles = False
        dgvMarcajes.ColumnHeadersDefaultCellStyle.BackColor = colorCabeceraGrid

        ' Every column is made visible first, because columns hidden for one mode would otherwise
        ' stay hidden after a switch; then each mode hides its key and raw-date columns.
        For i = 0 To dgvMarcajes.Columns.Count - 1
            dgvMarcajes.Columns(i).Visible = True
        Next

        Select Case modoCP
            Case modosCP.marcaje
                dgvMarcajes.Columns(gColsMarcaje.Id).Visible = False
                dgvMarcajes.Columns(gColsMarcaje.CodUsuario).Visible = False
                dgvMarcajes.Columns(gColsMarcaje.CodDepartamento).Visible = False
                dgvMarcajes.Columns(gColsMarcaje.Tipo).Visible = False
                dgvMarcajes.Columns(gColsMarcaje.Fecha).Visible = False

                dgvMarcajes.Columns(gColsMarcaje.FechaTexto).DisplayIndex = 0
                dgvMarcajes.Columns(gColsMarcaje.NombreUsuario).DisplayIndex = 1
                dgvMarcajes.Columns(gColsMarcaje.TipoMarcaje).DisplayIndex = 2

                dgvMarcajes.Columns(gColsMarcaje.FechaTexto).HeaderText = LANG.GetTextoLang("gvcFechaHora")
                dgvMarcajes.Columns(gColsMarcaje.FechaTexto).Width = 120
                dgvMarcajes.Columns(gColsMarcaje.NombreUsuario).HeaderText = LANG.GetTextoLang("gvcEmpleado")
                dgvMarcajes.Columns(gColsMarcaje.NombreUsuario).Width = 250
                dgvMarcajes.Columns(gColsMarcaje.TipoMarcaje).HeaderText = "E/S"
                dgvMarcajes.Columns(gColsMarcaje.TipoMarcaje).Width = 80

            Case modosCP.informe
                dgvMarcajes.Columns(gColsInforme.Id).Visible = False
                dgvMarcajes.Columns(gColsInforme.CodUsuario).Visible = False
                dgvMarcajes.Columns(gColsInforme.CodDepartamento).Visible = False
                dgvMarcajes.Columns(gColsInforme.Fecha).Visible = False

                dgvMarcajes.Columns(gColsInforme.NombreUsuario).DisplayIndex = 0
                dgvMarcajes.Columns(gColsInforme.FechaTexto).DisplayIndex = 1
                dgvMarcajes.Columns(gColsInforme.Entrada).DisplayIndex = 2
                dgvMarcajes.Columns(gColsInforme.Salida).DisplayIndex = 3
                dgvMarcajes.Columns(gColsInforme.Horas).DisplayIndex = 4
                dgvMarcajes.Columns(gColsInforme.Fuera).DisplayIndex = 5
                dgvMarcajes.Columns(gColsInforme.Saldo).DisplayIndex = 6
                dgvMarcajes.Columns(gColsInforme.Incidencia).DisplayIndex = 7
                dgvMarcajes.Columns(gColsInforme.TextoIncidencia).DisplayIndex = 8

                dgvMarcajes.Columns(gColsInforme.NombreUsuario).HeaderText = LANG.GetTextoLang("gvcEmpleado")
                dgvMarcajes.Columns(gColsInforme.NombreUsuario).Width = 150
                dgvMarcajes.Columns(gColsInforme.FechaTexto).HeaderText = LANG.GetTextoLang("gvcFecha")
                dgvMarcajes.Columns(gColsInforme.FechaTexto).Width = 100
                dgvMarcajes.Columns(gColsInforme.Entrada).HeaderText = LANG.GetTextoLang("gvcEntrada")
                dgvMarcajes.Columns(gColsInforme.Entrada).Width = 50
                dgvMarcajes.Columns(gColsInforme.Entrada).DefaultCellStyle.Format = "HH:mm"
                dgvMarcajes.Columns(gColsInforme.Salida).HeaderText = LANG.GetTextoLang("gvcSalida")
                dgvMarcajes.Columns(gColsInforme.Salida).Width = 50
                dgvMarcajes.Columns(gColsInforme.Salida).DefaultCellStyle.Format = "HH:mm"
                dgvMarcajes.Columns(gColsInforme.Horas).HeaderText = LANG.GetTextoLang("gvcHoras")
                dgvMarcajes.Columns(gColsInforme.Horas).Width = 80
                dgvMarcajes.Columns(gColsInforme.Fuera).HeaderText = LANG.GetTextoLang("gvcFuera")
                dgvMarcajes.Columns(gColsInforme.Fuera).Width = 80
                dgvMarcajes.Columns(gColsInforme.Saldo).HeaderText = LANG.GetTextoLang("gvcSaldo")
                dgvMarcajes.Columns(gColsInforme.Saldo).Width = 80
                dgvMarcajes.Columns(gColsInforme.Incidencia).HeaderText = LANG.GetTextoLang("gvcIndicencia")
                dgvMarcajes.Columns(gColsInforme.Incidencia).Width = 50
                dgvMarcajes.Columns(gColsInforme.TextoIncidencia).HeaderText = LANG.GetTextoLang("gvcTextoIncidencia")
                dgvMarcajes.Columns(gColsInforme.TextoIncidencia).Width = 200

        End Select

    End Sub
    Private Sub estiloSaldo()
        ' Runs only in informe mode after binding; the red colour is set per cell, so a reload
        ' with new cells starts uncoloured.
        For i = 0 To dgvMarcajes.Rows.Count - 1
            ' Any balance text containing a minus sign is painted red.
            If dgvMarcajes.Rows(i).Cells(gColsInforme.Saldo).Value.ToString.Contains("-") Then
                dgvMarcajes.Rows(i).Cells(gColsInforme.Saldo).Style.ForeColor = Color.Red
            End If
        Next

    End Sub
    Public Sub iniLang()
        TituloForm = LANG.GetTextoLang("titControlPresencia")
        Me.Text = TituloForm

        ' Reapplies control texts after a language change, then restyles the grid so the column
        ' headers pick up the new language too.
        CargarTextoControles(Me, LANG.diccLANG, Nothing)

        estiloGrid()
    End Sub
    Private Sub dgvMarcajes_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMarcajes.RowEnter
        ' selectedRow is shared by the key handler and the context-menu handlers, which act on
        ' this row instead of the grid's current cell.
        selectedRow = e.RowIndex
    End Sub
    Protected Overrides Sub TeclaPresionada(ByVal e As System.Windows.Forms.KeyEventArgs)

        Select Case e.KeyCode
            Case Keys.F3
                btnFiltrarClick()
            Case Keys.F5
                btnInformeClick()
            Case Keys.F6
                btnImprimirClick()
        End Select

        ' F3, F5 and F6 work in both modes. The editing keys below work only in marcaje mode and
        ' never for the gestor role.
        If modoCP <> modosCP.marcaje Then Exit Sub
        If Rol = roles.gestor Then Exit Sub
        ' Guards against a selectedRow left over from a larger grid; for example, with selectedRow
        ' 10 after a reload to 8 rows, nothing happens.
        If selectedRow > dgvMarcajes.Rows.Count - 1 Then Exit Sub

        ' Id, name, date and worker are read before the key is tested so that Delete can show the
        ' name and date in its confirmation.
        Dim idPK As String = dgvMarcajes.Rows(selectedRow).Cells(gColsMarcaje.Id).Value
        Dim txtDescrip As String = dgvMarcajes.Rows(selectedRow).Cells(gColsMarcaje.NombreUsuario).Value & " " & dgvMarcajes.Rows(selectedRow).Cells(gColsMarcaje.Fecha).Value
        Dim codUser As Integer = NZERO(dgvMarcajes.Rows(selectedRow).Cells(gColsMarcaje.CodUsuario).Value, 0)

        Select Case e.KeyCode

            Case Keys.F2 'Editar

                ' Nuevo with a worker code adds a punch, and Edicion with the record id edits one,
                ' as in the context-menu handlers.
                Dim frmEdicion As New frmMarcajesMod(Modo.Nuevo, codUser)
                Me.Cursor = Cursors.WaitCursor
                frmEdicion.ShowDialog()
                Me.Cursor = Cursors.Default
                cargarGrid()

            Case Keys.Enter

                ' An empty id means there is no stored punch to edit.
                If idPK = "" Then Exit Sub

                Dim frmEdicion As New frmMarcajesMod(Modo.Edicion, idPK)
                Me.Cursor = Cursors.WaitCursor
                frmEdicion.ShowDialog()
                Me.Cursor = Cursors.Default
                cargarGrid()

            Case Keys.Delete 'borrar

                If MsgBox(LANG.GetTextoLang("sMsgBorrar") & " " & txtDescrip & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, APPName) = MsgBoxResult.No Then Exit Sub

                ' The frmMarcajesMod instance is never shown; it exists only to call
                ' BorrarRegistroPorPK against the Biostar list.
                Dim frmEdicion As New frmMarcajesMod(Modo.Edicion, idPK)
                frmEdicion.BorrarRegistroPorPK(idPK, Nothing, myADO.tBDLista.Biostar)

                cargarGrid()

        End Select

    End Sub
    Protected Overrides Sub btnFiltrarClick()
        Me.Cursor = Cursors.WaitCursor
        ' While the report is on screen, filtering regenerates the report with the new filters
        ' instead of reloading the hidden grid.
        If ReportViewer1.Visible Then
            btnImprimirClick()
        Else
            cargarGrid()
            estiloGrid()
        End If
        Me.Cursor = Cursors.Default
    End Sub
    Protected Overrides Sub btnInformeClick()
        ' The report is hidden on every switch, so the grid is shown again in either mode. In
        ' informe mode the context menu is removed, so no add, edit or delete is offered there.
        ReportViewer1.Visible = False
        If modoCP = modosCP.informe Then
            modoCP = modosCP.marcaje
            btnImprimir.Visible = False
            lbCaptionForm.Text = LANG.GetTextoLang("titControlPresencia") & " - " & LANG.GetTextoLang("lbMarcaje")
            btnInforme.Text = LANG.GetTextoLang("btnInforme")
            dgvMarcajes.ContextMenuStrip = cmsGrid
        Else
            modoCP = modosCP.informe
            btnImprimir.Visible = True
            ' Mono does not move a hidden anchored button with its panel, so it is lined up again with btnInforme.
            btnImprimir.Left = btnInforme.Left
            lbCaptionForm.Text = LANG.GetTextoLang("titControlPresencia") & " - " & LANG.GetTextoLang("lbInforme")
            btnInforme.Text = LANG.GetTextoLang("btnMarcajes")
            dgvMarcajes.ContextMenuStrip = Nothing
        End If

        ' The totals are visible only in informe mode, where calcularHorasTotales fills them.
        lbTotalHoras.Visible = modoCP = modosCP.informe
        tbTotalHoras.Visible = modoCP = modosCP.informe
        lbTotalFuera.Visible = modoCP = modosCP.informe
        tbTotalFuera.Visible = modoCP = modosCP.informe
        lbTotalSaldo.Visible = modoCP = modosCP.informe
        tbTotalSaldo.Visible = modoCP = modosCP.informe

        Me.Cursor = Cursors.WaitCursor
        cargarGrid()
        estiloGrid()
        Me.Cursor = Cursors.Default
    End Sub
    Protected Overrides Sub btnImprimirClick()
        'Solo exportar en modo informe
        If modoCP = modosCP.marcaje Then Exit Sub

        ' The totals are hidden while the report is displayed; switching modes with
        ' btnInformeClick shows them again.
        lbTotalHoras.Visible = False
        tbTotalHoras.Visible = False
        lbTotalFuera.Visible = False
        tbTotalFuera.Visible = False
        lbTotalSaldo.Visible = False
        tbTotalSaldo.Visible = False

        Dim dtTB_EVENT_LOG_INFORME As DataTable = CargarReportViewer(cmbTrabajador.SelectedValue, cmbDepartamento.SelectedValue, dtpDesde.Value, dtpHasta.Value, crearFiltroReportView)
        ' The name given to ReportDataSource must equal the dataset name inside rptInforme.rdlc,
        ' or the report finds no data.
        Dim ReportDataSource1 As New Microsoft.Reporting.WinForms.ReportDataSource("IE_BiostarDataSet_TB_EVENT_LOG_INFORME", dtTB_EVENT_LOG_INFORME)

        ReportViewer1.Visible = True
        ReportViewer1.LocalReport.ReportPath = CarpetaEjecutable & "\report\rptInforme.rdlc"
        ' Clearing before adding keeps repeated prints from stacking several data sources on the
        ' same report.
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        ReportViewer1.RefreshReport()

    End Sub
    Private Sub dgvMarcajes_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMarcajes.CellDoubleClick

        If modoCP <> modosCP.marcaje Then Exit Sub
        ' As with the editing keys, the gestor role cannot change clock-ins.
        If Rol = roles.gestor Then Exit Sub

        ' Index -1 is the header row, which has no punch.
        If e.RowIndex = -1 Then Exit Sub
        Dim idPK As String = dgvMarcajes.Rows(e.RowIndex).Cells(gColsMarcaje.Id).Value
        If idPK = "" Then Exit Sub

        Dim frmEdicion As New frmMarcajesMod(Modo.Edicion, idPK)
        Me.Cursor = Cursors.WaitCursor
        frmEdicion.ShowDialog()
        Me.Cursor = Cursors.Default
        cargarGrid()
    End Sub
    Private Sub dgvMarcajes_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvMarcajes.CellMouseDown
        ' Recording the row on mouse down, and selecting it on right-click, makes the context menu
        ' that opens next act on the clicked row.
        If e.RowIndex = -1 Then Exit Sub

        selectedRow = e.RowIndex
        If e.Button = Windows.Forms.MouseButtons.Right Then
            dgvMarcajes.Rows(e.RowIndex).Selected = True
        End If
    End Sub
    Private Sub tsmiAñadirGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAñadir.Click

        If modoCP <> modosCP.marcaje Then Exit Sub
        If Rol = roles.gestor Then Exit Sub

        'Estraemos el código del usuario
        Dim codUser As Integer
        ' The worker comes from the combo when a specific one is chosen; under "all" it comes from
        ' the selected grid row, and with an empty grid there is no worker, so nothing opens.
        If cmbTrabajador.SelectedValue <> -1 Then
            codUser = cmbTrabajador.SelectedValue
        ElseIf dgvMarcajes.Rows.Count = 0 Then
            Exit Sub
        Else
            codUser = NZERO(dgvMarcajes.Rows(selectedRow).Cells(gColsMarcaje.CodUsuario).Value, 0)
        End If

        Dim frmEdicion As New frmMarcajesMod(Modo.Nuevo, codUser)
        Me.Cursor = Cursors.WaitCursor
        frmEdicion.ShowDialog()
        Me.Cursor = Cursors.Default
        cargarGrid()
    End Sub
    Private Sub tsmiEditarGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEditar.Click

        If modoCP <> modosCP.marcaje Then Exit Sub
        If Rol = roles.gestor Then Exit Sub
        ' With no rows there is nothing to edit, and selectedRow would point past the grid.
        If dgvMarcajes.Rows.Count = 0 Then Exit Sub

        Dim idPK As String = dgvMarcajes.Rows(selectedRow).Cells(gColsMarcaje.Id).Value
        If idPK = "" Then Exit Sub

        Dim frmEdicion As New frmMarcajesMod(Modo.Edicion, idPK)
        Me.Cursor = Cursors.WaitCursor
        frmEdicion.ShowDialog()
        Me.Cursor = Cursors.Default
        cargarGrid()
    End Sub
    Private Sub tsmiBorrarGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEliminar.Click

        If modoCP <> modosCP.marcaje Then Exit Sub
        If Rol = roles.gestor Then Exit Sub
        If dgvMarcajes.Rows.Count = 0 Then Exit Sub

        Dim idPK As String = dgvMarcajes.Rows(selectedRow).Cells(gColsMarcaje.Id).Value
        Dim txtDescrip As String = dgvMarcajes.Rows(selectedRow).Cells(gColsMarcaje.NombreUsuario).Value & " " & dgvMarcajes.Rows(selectedRow).Cells(gColsMarcaje.Fecha).Value
        If MsgBox(LANG.GetTextoLang("sMsgBorrar") & " " & txtDescrip & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, APPName) = MsgBoxResult.No Then Exit Sub

        Dim frmEdicion As New frmMarcajesMod(Modo.Edicion, idPK)
        frmEdicion.BorrarRegistroPorPK(idPK, Nothing, myADO.tBDLista.Biostar)

        cargarGrid()
    End Sub
    ''' <summary>
    ''' Sums the H:MM:SS text of the Horas, Fuera and Saldo columns over all grid rows and writes
    ''' the totals to the three text boxes. For example, 7:30:00 plus 8:45:30 gives 16:15:30.
    ''' </summary>
    Private Sub calcularHorasTotales()

        Dim tiempoTot As New TimeSpan(0)
        Dim tiempoFuera As New TimeSpan(0)
        Dim saldoTot As New TimeSpan(0)

        Dim valor As String
        Dim esNegativo As Boolean
        Dim horas As Integer
        Dim min As Integer
        Dim seg As Integer

        'Calculamos el total los tiempos 
        For intRow As Integer = 0 To dgvMarcajes.RowCount - 1
            'Calculamos el total de horas
            valor = dgvMarcajes(gColsInforme.Horas, intRow).Value
            ' Each value needs three colon-separated parts, which the code converts to Integer for
            ' the TimeSpan constructor.
            horas = valor.Split(":"c)(0)
            min = valor.Split(":"c)(1)
            seg = valor.Split(":"c)(2)
            Dim tiempoHor As New TimeSpan(horas, min, seg)
            tiempoTot = tiempoTot.Add(tiempoHor)

            'Calculamos el total de horas fuera
            valor = dgvMarcajes(gColsInforme.Fuera, intRow).Value
            horas = valor.Split(":"c)(0)
            min = valor.Split(":"c)(1)
            seg = valor.Split(":"c)(2)
            Dim tiempoFue As New TimeSpan(horas, min, seg)
            tiempoFuera = tiempoFuera.Add(tiempoFue)

            'Calculamos el total de saldo
            valor = dgvMarcajes(gColsInforme.Saldo, intRow).Value
            ' The sign is read from the text, then the first character is dropped as the sign
            ' position before splitting. "-1:15:00" becomes "1:15:00" and is added as TimeSpan(-1,
            ' -15, 0), which is minus 1:15:00.
            esNegativo = valor.Contains("-")
            valor = valor.Remove(0, 1)
            horas = valor.Split(":"c)(0)
            min = valor.Split(":"c)(1)
            seg = valor.Split(":"c)(2)
            If esNegativo Then
                Dim tiempoSaldo As New TimeSpan(-horas, -min, -seg)
                saldoTot = saldoTot.Add(tiempoSaldo)
            Else
                Dim tiempoSaldo As New TimeSpan(horas, min, seg)
                saldoTot = saldoTot.Add(tiempoSaldo)
            End If
        Next

        'Mostramos las Horas Totales 
        seg = tiempoTot.TotalSeconds Mod 60
        min = Math.Truncate(tiempoTot.TotalSeconds / 60) Mod 60
        horas = Math.Truncate(tiempoTot.TotalSeconds / 3600)
        tbTotalHoras.Text = horas.ToString & ":" & Format(min, "00") & ":" & Format(seg, "00")


        'Mostramos las Horas Fuera 
        seg = tiempoFuera.TotalSeconds Mod 60
        min = Math.Truncate(tiempoFuera.TotalSeconds / 60) Mod 60
        horas = Math.Truncate(tiempoFuera.TotalSeconds / 3600)
        tbTotalFuera.Text = horas.ToString & ":" & Format(min, "00") & ":" & Format(seg, "00")

        'Mostramos el Saldo
        seg = Math.Abs(saldoTot.TotalSeconds) Mod 60
        min = Math.Truncate(Math.Abs(saldoTot.TotalSeconds) / 60) Mod 60
        horas = Math.Truncate(Math.Abs(saldoTot.TotalSeconds) / 3600)
        If saldoTot.TotalSeconds < 0 Then
            tbTotalSaldo.Text = "- "
            tbTotalSaldo.ForeColor = Color.Red
        Else
            tbTotalSaldo.Text = ""
            tbTotalSaldo.ForeColor = Color.Black
        End If
        With tbTotalSaldo
            .Text &= horas.ToString & ":" & Format(min, "00") & ":" & Format(seg, "00")
        End With

    End Sub
    Private Sub timerImport_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerImport.Tick
        ' Import comes before the reload so each tick shows the new punches under the current mode
        ' and filters.
        importarMarcajesTeclado()
        cargarGrid()
    End Sub
    Private Sub importarMarcajesTeclado()
        ' Each import covers the time from the last import up to now. FechaUltimaImportacion is
        ' moved to that same end time only after ImportarMarcajes returns, so the next window
        ' starts where this one ended, and an exception leaves it unchanged.
        Dim desde As Date = FechaUltimaImportacion
        Dim hasta As Date = Date.Now

        ControlPresencia.ImportarMarcajes(desde, hasta)

        FechaUltimaImportacion = hasta
    End Sub

    Private Sub btnObtenerTeclado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObtenerTeclado.Click
        ' Opens the keypad download page with the system's default handler for the address.
        System.Diagnostics.Process.Start("http://www.descargas.example/DescargarDispositivoTeclado.aspx")
    End Sub
End Class
