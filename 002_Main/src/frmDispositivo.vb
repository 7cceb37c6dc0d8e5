''' <summary>
''' Lists devices in a grid bound to the shared view dvGrid, opens frmDipositivosMod to view or edit
''' a device, and reloads afterwards. On load it translates the controls, fills and styles the grid,
''' translates the context menu, preselects the first row and registers the filterable fields. Cell
''' clicks store the row index in selectedRow and "id|nombre" in selectedItem. The Editar menu item
''' reads selectedRow, so it acts on the last clicked row, or on row 0 as set at load. After a
''' dialog closes the grid is reloaded and the parent frmMain's tree view is refreshed.
''' </summary>
Public Class frmDispositivo
    ''' <summary>
    ''' Values are used as column indexes, so the order must match the columns returned by
    ''' cargarGridDispositivos: id 0, codigo 1, tipo 2, nombre 3.
    ''' </summary>
    Private Enum gCols
        id
        codigo
        tipo
        nombre
    End Enum
    ''' <summary>
    ''' Used as positions in cmsGrid.Items, so the order must match the menu's item order.
    ''' </summary>
    Private Enum itemsCmsGrid
        Añadir
        Editar
        Borrar
    End Enum

    ''' <summary>
    ''' Example value: "7|Puerta". It keeps its old value when the grid is empty at load.
    ''' </summary>
    Public selectedItem As String 'id actual seleccionado en el grid (pueden ser varios cuando selección multiple)

#Region "Load"
    Private Sub frmDispositivo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        TituloForm = LANG.GetTextoLang("titDispositivo")
        Me.Text = TituloForm
        cargarGrid() 'carga registros en el grid
        estiloGrid() 'añade estilo y visibilidad a las columnas del grid
        cargarMenuContextual() 'traduce menu contextual
        selectIniItem() 'selecciona el primer registro de la tabla y lo almacena en selectedItem
        AddEntradasDiccFiltro()
    End Sub

    ''' <summary>
    ''' Re-applies the title and column headers after a language change without reloading data; the
    ''' context menu texts are not retranslated here.
    ''' </summary>
    Public Sub iniLang()
        TituloForm = LANG.GetTextoLang("titDispositivo")
        Me.Text = TituloForm
        estiloGrid()

    End Sub

    ''' <summary>
    ''' A tipo of -1 means no explicit type, so configInput chooses the types. With any other
    ''' configInput value dvGrid keeps the view it already had.
    ''' </summary>
    Public Sub cargarGrid(Optional ByVal tipo As Integer = -1)
        If tipo <> -1 Then
            ' The second type is -1, so only the given type is loaded.
            dvGrid = Dispositivos.cargarGridDispositivos(tipo, -1).DefaultView
        Else 'si es abierto desde el tv, filtra solo si es huella biomini o nada
            If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
                ' The reader's own devices are brought in first.
                Dispositivos.ImportarDispositivosBioStar()
                dvGrid = Dispositivos.cargarGridDispositivos(frmMain.tiposDispositivos.suprema, -1).DefaultView
            ElseIf ConfigAPP.configInput = ConfigAPP.eConfigInput.BiominiTeclado Then
                dvGrid = Dispositivos.cargarGridDispositivos(frmMain.tiposDispositivos.biomini, frmMain.tiposDispositivos.teclado).DefaultView
            End If
        End If
        dgvDispositivos.DataSource = dvGrid 'se añade aqui porque con Fill no visualiza el grid
        ' Each load makes a new view, so the active filter text must be set on it again.
        dvGrid.RowFilter = sFiltroGrid
        ' Mono makes new columns each time DataSource is set, so the style is applied again.
        estiloGrid()
    End Sub

    Public Sub AddEntradasDiccFiltro()
        Dim csFiltro As New frmContainerGrid.stCampoFiltro()
        ' Clearing first stops repeated calls from adding the "nombre" key twice.
        diccFiltroGrid.Clear()
        csFiltro.NombreCampo = "nombre"
        csFiltro.TipoCampo = myADO.tBDTipo.Texto
        diccFiltroGrid.Add(csFiltro.NombreCampo, csFiltro)
    End Sub

    Private Sub estiloGrid()
        dgvDispositivos.EnableHeadersVisualStyles = False
        dgvDispositivos.ColumnHeadersDefaultCellStyle.BackColor = colorCabeceraGrid
        ' Columns are reached by gCols position. The nombre column keeps its default width.
        dgvDispositivos.Columns(gCols.id).Visible = False 'id oculto
        dgvDispositivos.Columns(gCols.codigo).HeaderText = LANG.GetTextoLang("gvcCodigo") 'Nº interno
        dgvDispositivos.Columns(gCols.codigo).Width = 80
        dgvDispositivos.Columns(gCols.tipo).HeaderText = LANG.GetTextoLang("gvcTipo") 'Tipo
        dgvDispositivos.Columns(gCols.tipo).Width = 90
        dgvDispositivos.Columns(gCols.nombre).HeaderText = LANG.GetTextoLang("gvcNombre") 'Descripcion
    End Sub

    Private Sub cargarMenuContextual()
        cmsGrid.Items(itemsCmsGrid.Añadir).Text = LANG.GetTextoLang("tsmiAnyadir")   'Añadir
        ' Añadir and Borrar are disabled, so only Editar can be used from this menu.
        cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False
        cmsGrid.Items(itemsCmsGrid.Editar).Text = LANG.GetTextoLang("tsmiEditar")   'Editar
        cmsGrid.Items(itemsCmsGrid.Borrar).Text = LANG.GetTextoLang("tsmiBorrar")   'Borrar
        cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False
    End Sub
#End Region

    'al cargar la ventana , selecciona el primer item del grid
    Private Sub selectIniItem()
        Dim id As String
        Dim nombre As String
        ' With no rows, selectedItem and selectedRow are left unchanged.
        If dgvDispositivos.Rows.Count = 0 Then Exit Sub
        id = dgvDispositivos.Rows(0).Cells(gCols.id).Value.ToString
        nombre = dgvDispositivos.Rows(0).Cells(gCols.nombre).Value.ToString
        selectedItem = id & "|" & nombre
        selectedRow = 0
    End Sub

    Private Sub dgvDispositivos_CellMouseDown(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvDispositivos.CellMouseDown
        ' Row index -1 is the header row.
        If e.RowIndex = -1 Then Exit Sub
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' A right click selects the clicked row so the context menu acts on it.
            dgvDispositivos.Rows(e.RowIndex).Selected = True
        End If
        Dim id As String = dgvDispositivos.Rows(e.RowIndex).Cells(gCols.id).Value.ToString
        Dim nombre As String = dgvDispositivos.Rows(e.RowIndex).Cells(gCols.nombre).Value.ToString
        selectedItem = id & "|" & nombre
        selectedRow = e.RowIndex
        Dim frmPadre As frmMain = Me.ParentForm
        frmPadre.tvMnuIzq.Tag = Nothing
    End Sub
    Private Sub dgvDispositivos_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDispositivos.CellDoubleClick
        If e.RowIndex = -1 Then Exit Sub
        Dim id As String = dgvDispositivos.Rows(e.RowIndex).Cells(gCols.id).Value
        Dim nombre As String = dgvDispositivos.Rows(e.RowIndex).Cells(gCols.nombre).Value
        ' Rows with an empty id open no dialog.
        If id <> "" Then
            Dim frmMod As frmDipositivosMod
            ' Only the gestor role opens the dialog in Vista mode.
            If Aplicacion.Rol = roles.gestor Then
                frmMod = New frmDipositivosMod(Modo.Vista, id, nombre)
            Else
                frmMod = New frmDipositivosMod(Modo.Edicion, id, nombre)
            End If
            Cursor = Cursors.WaitCursor
            ' The call is modal, so the reload below runs only after the dialog closes.
            frmMod.ShowDialog()
            frmMod.Dispose()
            Cursor = Cursors.Default
            ' Called without a type, so in Suprema mode the BioStar devices are imported again
            ' before the grid is refilled.
            cargarGrid()
            Dim frmPadre As frmMain = Me.ParentForm
            frmPadre.SetTreeview(frmMain.Secciones.Dispositivo)
        End If
    End Sub
#Region "cms"
    Private Sub tsmiAñadirGrid_Click(sender As System.Object, e As System.EventArgs) Handles tsmiAñadirGrid.Click
        ' Nuevo mode is given no id or name.
        Dim frmMod As New frmDipositivosMod(Modo.Nuevo)
        frmMod.ShowDialog()
        cargarGrid()
        Dim frmPadre As frmMain = Me.ParentForm
        frmPadre.SetTreeview(frmMain.Secciones.Usuario)
    End Sub

    Private Sub tsmiEditarGrid_Click(sender As System.Object, e As System.EventArgs) Handles tsmiEditarGrid.Click
        ' selectedRow is the last clicked row, or 0 if no row has been clicked since load.
        If dgvDispositivos.Rows.Count = 0 Then Exit Sub
        Dim id As String = dgvDispositivos.Rows(selectedRow).Cells(gCols.id).Value
        Dim nombre As String = dgvDispositivos.Rows(selectedRow).Cells(gCols.nombre).Value
        If id <> "" Then
            Dim frmMod As frmDipositivosMod
            If Aplicacion.Rol = roles.gestor Then
                frmMod = New frmDipositivosMod(Modo.Vista, id, nombre)
            Else
                frmMod = New frmDipositivosMod(Modo.Edicion, id, nombre)
            End If
            Cursor = Cursors.WaitCursor
            frmMod.ShowDialog()
            Cursor = Cursors.Default
            cargarGrid()
            Dim frmPadre As frmMain = Me.ParentForm
            frmPadre.SetTreeview(frmMain.Secciones.Dispositivo)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Overridden with an empty body, so key presses routed here have no effect in this form.
    ''' </summary>
    Protected Overrides Sub TeclaPresionada(ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub
End Class
