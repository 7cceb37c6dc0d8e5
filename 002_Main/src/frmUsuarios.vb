''' <summary>
''' Formulario de configuración de Usuarios de CynoLin
''' </summary>
''' <remarks></remarks>
Public Class frmUsuarios
    Inherits frmContainerGrid

#Region " Declaraciones "
    ''' <summary>
    ''' Enumerado con los nombres de columnas del datagridview
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum gCols
        ''' <summary>
        ''' Values are positional column indexes, so they must follow the column order of the table
        ''' from Usuarios.CargarGridUsuarios. If a column is moved or inserted there, the hidden id
        ''' column, the header texts and the id/name reads in every handler all shift.
        ''' </summary>
        IdUsuario = 0
        CodUsuario = 1
        Nombre = 2
        Departamento = 3
        Email = 4
        Telefono = 5
        FechaAlta = 6
        FechaBaja = 7
        NivelAdmin = 8
    End Enum
    ''' <summary>
    ''' Enum de los botones del menú contextual, en el mismo orden en el que han sido 
    ''' creados en tiempo de diseño.
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum itemsCmsGrid
        ''' <summary>
        ''' Indexes into cmsGrid.Items, so the order must match the AddRange call in the designer
        ''' (Añadir, Editar, Borrar).
        ''' </summary>
        Añadir = 0
        Editar = 1
        Borrar = 2
    End Enum
    ''' <summary>
    ''' Opción seleccionada en el listado
    ''' </summary>
    ''' <remarks></remarks>
    Public selectedItem As String
#End Region

    ''' <summary>
    ''' En carga del formulario
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmUsuarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'CARGAR TEXTOS
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        Me.TituloForm = LANG.GetTextoLang("titUsuario")
        Me.Text = TituloForm

        'CARGAR GRID
        cargarGrid()

        'ESTILO DEL GRID
        estiloGrid()

        'ASIGNAR TEXTOS A LOS ITEMS DEL MENÚ CONTEXTUAL
        cargarMenuContextual()

        'SELECCIONAR PRIMER ELEMENTO EN largo LISTADO
        selectIniItem()

        'APPEND DE LOS CAMPOS DE TABLA PARA EL FILTRO DE GRID PERSONALIZADO
        AddEntradasDiccFiltro()

    End Sub

    ''' <summary>
    ''' Iniciar el lenguaje
    ''' </summary>
    ''' <remarks></remarks>
    Sub iniLang()
        ' Reapplies title and headers from LANG. The grid has to be loaded already because
        ' estiloGrid indexes its columns.
        Me.TituloForm = LANG.GetTextoLang("titUsuario")
        Me.Text = TituloForm
        estiloGrid()
    End Sub

    Public Sub cargarGrid()
        ' The view is rebuilt on every call, so sFiltroGrid is reapplied to keep the user's filter
        ' after each reload.
        dvGrid = Usuarios.CargarGridUsuarios.DefaultView
        dgvUsuarios.DataSource = dvGrid
        dvGrid.RowFilter = sFiltroGrid
        ' Mono makes new columns each time DataSource is set, so the style is applied again.
        estiloGrid()
    End Sub

    ''' <summary>
    ''' Añadir las entradas que manejará el diccionario del filtro
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub AddEntradasDiccFiltro()
        Dim oCampoFiltro As New stCampoFiltro
        ' Cleared first so a repeated call starts empty instead of adding the same keys again.
        diccFiltroGrid.Clear()

        oCampoFiltro.NombreCampo = "sUserName"
        oCampoFiltro.TipoCampo = myADO.tBDTipo.Texto
        diccFiltroGrid.Add(oCampoFiltro.NombreCampo, oCampoFiltro)

        oCampoFiltro.NombreCampo = "sName"
        oCampoFiltro.TipoCampo = myADO.tBDTipo.Texto
        diccFiltroGrid.Add(oCampoFiltro.NombreCampo, oCampoFiltro)
    End Sub

    ''' <summary>
    ''' Establece la apariencia del grid
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub estiloGrid()

        ' Without this the header BackColor below is ignored and the system header style is drawn.
        dgvUsuarios.EnableHeadersVisualStyles = False
        dgvUsuarios.ColumnHeadersDefaultCellStyle.BackColor = Constantes.colorCabeceraGrid
        ' Columns must already be bound, so this must run after cargarGrid.
        dgvUsuarios.Columns(gCols.IdUsuario).Visible = False
        dgvUsuarios.Columns(gCols.CodUsuario).HeaderText = "Código"
        dgvUsuarios.Columns(gCols.CodUsuario).Width = 70
        dgvUsuarios.Columns(gCols.Nombre).HeaderText = LANG.GetTextoLang("gvcNombre")
        dgvUsuarios.Columns(gCols.Nombre).Width = 250
        dgvUsuarios.Columns(gCols.Departamento).HeaderText = LANG.GetTextoLang("gvcDepartamento")
        dgvUsuarios.Columns(gCols.Departamento).Width = 180
        dgvUsuarios.Columns(gCols.Email).HeaderText = LANG.GetTextoLang("gvcEmail")
        dgvUsuarios.Columns(gCols.Email).Width = 180
        dgvUsuarios.Columns(gCols.Telefono).HeaderText = LANG.GetTextoLang("gvcTelefono")
        dgvUsuarios.Columns(gCols.FechaAlta).HeaderText = LANG.GetTextoLang("gvcFechaAlta")
        dgvUsuarios.Columns(gCols.FechaBaja).HeaderText = LANG.GetTextoLang("gvcFechaBaja")
        dgvUsuarios.Columns(gCols.NivelAdmin).HeaderText = LANG.GetTextoLang("gvcNivelAdmin")

        dgvUsuarios.Columns(gCols.FechaBaja).Visible = False
        dgvUsuarios.Columns(gCols.NivelAdmin).Visible = False
    End Sub

    ''' <summary>
    ''' Mapea los textos en el menú contextual
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cargarMenuContextual()
        cmsGrid.Items(itemsCmsGrid.Añadir).Text = LANG.GetTextoLang("tsmiAnyadir")
        cmsGrid.Items(itemsCmsGrid.Editar).Text = LANG.GetTextoLang("tsmiEditar")
        cmsGrid.Items(itemsCmsGrid.Borrar).Text = LANG.GetTextoLang("tsmiBorrar")

    End Sub

    ''' <summary>
    ''' Seleccio el primer elemento (si procede) del largo LISTADO
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub selectIniItem()
        ' On an empty grid selectedItem and selectedRow are left unchanged.
        If dgvUsuarios.Rows.Count = 0 Then Exit Sub

        Dim sCodEmpleado As String
        Dim sNomEmpleado As String
        sCodEmpleado = dgvUsuarios.Rows(0).Cells(gCols.IdUsuario).Value.ToString
        sNomEmpleado = dgvUsuarios.Rows(0).Cells(gCols.Nombre).Value.ToString
        ' Format is id, pipe, name, e.g. id 17 gives "17|" followed by the name.
        selectedItem = sCodEmpleado & "|" & sNomEmpleado
        ' Row 0 is the default target for Editar and Borrar until a row is clicked.
        selectedRow = 0

    End Sub

    ''' <summary>
    ''' Habilita los lnkLbl de acción
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub habilitaLinkLabels()
        Dim frmParent As frmMain = Me.ParentForm

        frmParent.lklbAccion1.Enabled = True
        frmParent.pbAccion1.Enabled = True
        frmParent.lklbAccion2.Enabled = True
        frmParent.pbAccion2.Enabled = True
        frmParent.lklbAccion3.Enabled = True
        frmParent.pbAccion3.Enabled = True
        frmParent.lklbAccion4.Enabled = True
        frmParent.pbAccion4.Enabled = True
        frmParent.lklbAccion5.Enabled = True
        frmParent.pbAccion5.Enabled = True
    End Sub

    ''' <summary>
    ''' Habilita todos los botones del menú contextual
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub habilitarBotonesMenuContextual()
        cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = True
        cmsGrid.Items(itemsCmsGrid.Editar).Enabled = True
        cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = True
    End Sub

    ''' <summary>
    ''' Hace doble clic y abre el detalle del Usuario seleccionado
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvUsuarios_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvUsuarios.CellDoubleClick

        ' RowIndex -1 is the column header row.
        If e.RowIndex = -1 Then Exit Sub

        'Abrir detalle de la fila
        Dim sIdUsuario As String
        sIdUsuario = dgvUsuarios.Rows(e.RowIndex).Cells(gCols.IdUsuario).Value
        If sIdUsuario <> "" Then
            Dim frmUsuariosMod As frmUsuariosMod

            ' Basic role, Suprema input and demo accounts on a demo database open read-only. Every
            ' other case opens for editing.
            If Aplicacion.Rol = roles.gestor Then
                frmUsuariosMod = New frmUsuariosMod(Modo.Vista, sIdUsuario)
            ElseIf ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
                frmUsuariosMod = New frmUsuariosMod(Modo.Vista, sIdUsuario)
            ElseIf ConfigBD.BDDemo AndAlso Usuarios.EsUsuarioDemo(Usuarios.ObtenerSUserId(sIdUsuario)) Then
                frmUsuariosMod = New frmUsuariosMod(Modo.Vista, sIdUsuario)
            Else
                frmUsuariosMod = New frmUsuariosMod(Modo.Edicion, sIdUsuario)
            End If

            ' The wait cursor stays until the modal dialog closes.
            Me.Cursor = Cursors.WaitCursor
            frmUsuariosMod.ShowDialog()
            Me.Cursor = Cursors.Default

            ' Reloads whatever the dialog result, so edits show up and the current filter is
            ' reapplied.
            cargarGrid()
            Dim frmParent As frmMain = Me.ParentForm
            frmParent.SetTreeview(frmMain.Secciones.Usuario)
        End If
    End Sub

    ''' <summary>
    ''' Hace click derecho y selecciona la fila sobre el que se hizo click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvUsuarios_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvUsuarios.CellMouseDown

        ' Clicks on the header row are ignored.
        If e.RowIndex = -1 Then Exit Sub

        habilitaLinkLabels()

        ' The action links live on frmMain, so this form has to be hosted inside a frmMain.
        Dim frmParent As frmMain = Me.ParentForm
        Select Case Aplicacion.Rol
            Case roles.gestor
                frmParent.lklbAccion1.Enabled = False
                frmParent.pbAccion1.Enabled = False
                frmParent.lklbAccion3.Enabled = False
                frmParent.pbAccion3.Enabled = False
                frmParent.lklbAccion4.Enabled = False
                frmParent.pbAccion4.Enabled = False
                frmParent.lklbAccion5.Enabled = False
                frmParent.pbAccion5.Enabled = False
        End Select

        ' Re-enable every item first, then disable per role and input setup below, so restrictions
        ' set for an earlier click don't linger.
        habilitarBotonesMenuContextual()

        'Muestra menú contextual con las opciones:
        '1. Añadir / 2. Editar / 3. Borrar
        'Si el item está seleccionado y se hace click derecho, selecciona el item. 
        selectedRow = e.RowIndex
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' A right click does not move the DataGridView selection by itself, so the row is
            ' selected explicitly to match selectedRow, which Editar and Borrar act on.
            dgvUsuarios.Rows(e.RowIndex).Selected = True
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case Aplicacion.Rol
                Case roles.gestor
                    cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False
                    cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False
            End Select

            If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
                cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False
                cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False
            End If
        End If

        ' Applied on every mouse button, unlike the menu restrictions above, so the parent's
        ' action links 1 and 3 stay off in Suprema setups.
        If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
            frmParent.pbAccion1.Enabled = False
            frmParent.lklbAccion1.Enabled = False
            frmParent.pbAccion3.Enabled = False
            frmParent.lklbAccion3.Enabled = False
        End If

        Dim sCodEmpleado As String
        Dim sNomEmpleado As String
        sCodEmpleado = dgvUsuarios.Rows(e.RowIndex).Cells(gCols.IdUsuario).Value.ToString
        sNomEmpleado = dgvUsuarios.Rows(e.RowIndex).Cells(gCols.Nombre).Value.ToString
        selectedItem = sCodEmpleado & "|" & sNomEmpleado

        frmParent.tvMnuIzq.Tag = Nothing
    End Sub

    ''' <summary>
    ''' Click en el Menú Contextual -> Añadir
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsmiAñadirGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiAñadirGrid.Click
        ' No id is passed for a new user.
        Dim frmUsuariosMod As New frmUsuariosMod(Modo.Nuevo)
        frmUsuariosMod.ShowDialog()

        cargarGrid()
        Dim frmParent As frmMain = Me.ParentForm
        frmParent.SetTreeview(frmMain.Secciones.Usuario)

    End Sub

    ''' <summary>
    ''' Click en el Menú Contextual -> Editar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsmiEditarGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiEditarGrid.Click

        'Abre el dialogo de detalle
        Dim sCodUsuario As String
        Dim modo As Integer
        sCodUsuario = dgvUsuarios.Rows(selectedRow).Cells(gCols.IdUsuario).Value

        If sCodUsuario <> "" Then

            ' As on double click: basic role, Suprema input and demo accounts open read-only.
            If Aplicacion.Rol = roles.gestor Then
                modo = BDInterfazLink.Modo.Vista
            ElseIf ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
                modo = BDInterfazLink.Modo.Vista
            ElseIf ConfigBD.BDDemo AndAlso Usuarios.EsUsuarioDemo(Usuarios.ObtenerSUserId(sCodUsuario)) Then
                modo = BDInterfazLink.Modo.Vista
            Else
                modo = BDInterfazLink.Modo.Edicion
            End If

            Dim frmUsuariosMod As New frmUsuariosMod(modo, sCodUsuario)
            Me.Cursor = Cursors.WaitCursor
            frmUsuariosMod.ShowDialog()
            Me.Cursor = Cursors.Default

            cargarGrid()
            Dim frmParent As frmMain = Me.ParentForm
            frmParent.SetTreeview(frmMain.Secciones.Usuario)
        End If
    End Sub

    ''' <summary>
    ''' Click en el Menú Contextual -> Borrar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsmiBorrarGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiBorrarGrid.Click

        Dim sIdUsuario As String
        Dim sNomUser As String

        sIdUsuario = dgvUsuarios.Rows(selectedRow).Cells(gCols.IdUsuario).Value.ToString
        sNomUser = dgvUsuarios.Rows(selectedRow).Cells(gCols.Nombre).Value.ToString

        ' Checked before the confirmation, and it returns without reloading the grid or the tree.
        If ConfigBD.BDDemo AndAlso Usuarios.EsUsuarioDemo(Usuarios.ObtenerSUserId(sIdUsuario)) Then
            MessageBox.Show("El usuario " & sNomUser & " es un usuario especial de la demo online y no se puede eliminar.", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' This instance is only used to call BorrarRegistroPorPK and is never shown.
        Dim frmUsuariosMod As New frmUsuariosMod(Modo.Edicion)

        'MENSAJE DE BORRADO
        If MessageBox.Show(LANG.GetTextoLang("sMsgBorrar") & " " & sNomUser & "?", Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            frmUsuariosMod.BorrarRegistroPorPK(sIdUsuario, Nothing, myADO.tBDLista.CynoLin)

        End If

        ' The tree and grid are refreshed even when the user answers No.
        Dim frmParent As frmMain = Me.ParentForm
        frmParent.SetTreeview(frmMain.Secciones.Usuario)

        cargarGrid()

    End Sub

    ''' <summary>
    ''' Controla las teclas presionadas en el dgv que activan funciones 
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overloads Overrides Sub TeclaPresionada(ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

End Class
