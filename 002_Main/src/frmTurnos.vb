' Shows the shifts returned by Turnos.CargarGridTurnos in a grid and lets the user view, edit, add
' and delete them through frmTurnosMod_BAK dialogs. Loading binds the grid through a DataView,
' styles the columns by enum position, fills the context menu and takes the first row as the
' selection. The first row at load and each later mouse down keep selectedRow and selectedItem in
' step, and the menu's Edit and Delete act on selectedRow. Each row's colour comes from "R|G|B"
' text in a hidden column and paints both the swatch column and the row's selection colour. After
' a change the grid is reloaded and the parent frmMain tree view is refreshed.
Imports System.Windows.Forms

Public Class frmTurnos
    Inherits frmContainerGrid

    ''' <summary>
    ''' Holds the current shift as id and name joined by a pipe; for example id 3 and name Noche
    ''' give "3|Noche". It is set on load and on every mouse down in a row.
    ''' </summary>
    Public selectedItem As String

    ''' <summary>
    ''' Column positions of the bound table, used as indexes in every lookup. The order must match
    ''' the columns that Turnos.CargarGridTurnos produces: IdTurno is column 0 and Tramo4HoraS is
    ''' column 14.
    ''' </summary>
    Private Enum gCols
        IdTurno
        Codigo
        Nombre
        Color
        ColorAux
        NumeroTramos
        horas
        Tramo1HoraE
        Tramo1HoraS
        Tramo2HoraE
        Tramo2HoraS
        Tramo3HoraE
        Tramo3HoraS
        Tramo4HoraE
        Tramo4HoraS
    End Enum

    ''' <summary>
    ''' Positions of the items in cmsGrid, so the menu must keep Add, Edit and Delete in this order.
    ''' </summary>
    Private Enum itemsCmsGrid
        Añadir
        Editar
        Borrar
    End Enum

    ''' <summary>
    ''' The grid must be bound before it is styled and before selectIniItem reads row 0. The filter
    ''' dictionary is filled last.
    ''' </summary>
    Private Sub frmTurnos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        TituloForm = LANG.GetTextoLang("titTurnos")
        Me.Text = TituloForm
        cargarGrid()
        estiloGrid()
        cargarMenuContextual()
        selectIniItem()
        AddEntradasDiccFiltro()
    End Sub

    ''' <summary>
    ''' Applies the title and column headers again in the current language without reloading the
    ''' data.
    ''' </summary>
    Public Sub iniLang()
        TituloForm = LANG.GetTextoLang("titTurnos")
        Me.Text = TituloForm
        estiloGrid()
    End Sub
    Public Sub cargarGrid()
        ' Each call reloads the data and reapplies the filter text held in sFiltroGrid, so a
        ' reload keeps the user's filter.
        dvGrid = Turnos.CargarGridTurnos.DefaultView
        dgvTurnos.DataSource = dvGrid
        dvGrid.RowFilter = sFiltroGrid
        ' Mono makes new columns each time DataSource is set, so the style is applied again.
        estiloGrid()
    End Sub
    ''' <summary>
    ''' Registers the name column as the only text field the container can filter on. Clearing first
    ''' lets this run again without adding the key twice.
    ''' </summary>
    Public Sub AddEntradasDiccFiltro()
        Dim regCampo As frmContainerGrid.stCampoFiltro = Nothing
        diccFiltroGrid.Clear()
        regCampo.NombreCampo = "nombre"
        regCampo.TipoCampo = myADO.tBDTipo.Texto
        diccFiltroGrid.Add(regCampo.NombreCampo, regCampo)
    End Sub
    ''' <summary>
    ''' Header texts come from LANG keys. The hours and section time columns use the hh:mm format,
    ''' so a time such as 08:30 shows as hours and minutes.
    ''' </summary>
    Private Sub estiloGrid()
        dgvTurnos.EnableHeadersVisualStyles = False
        dgvTurnos.ColumnHeadersDefaultCellStyle.BackColor = Constantes.colorCabeceraGrid

        dgvTurnos.Columns(gCols.IdTurno).HeaderText = LANG.GetTextoLang("gvcIdTurno")
        dgvTurnos.Columns(gCols.IdTurno).Visible = False

        dgvTurnos.Columns(gCols.Codigo).HeaderText = LANG.GetTextoLang("gvcCodigo")
        dgvTurnos.Columns(gCols.Codigo).Width = 45

        dgvTurnos.Columns(gCols.Nombre).HeaderText = LANG.GetTextoLang("gvcNombre")
        dgvTurnos.Columns(gCols.Nombre).Width = 130

        ' Color holds the raw "R|G|B" text and stays hidden. ColorAux is the visible column that
        ' CellFormatting paints as a swatch.
        dgvTurnos.Columns(gCols.Color).Visible = False

        dgvTurnos.Columns(gCols.ColorAux).HeaderText = LANG.GetTextoLang("gvcColor")
        dgvTurnos.Columns(gCols.ColorAux).Width = 45

        dgvTurnos.Columns(gCols.NumeroTramos).HeaderText = LANG.GetTextoLang("gvcNumTramos")
        dgvTurnos.Columns(gCols.NumeroTramos).Width = 40

        dgvTurnos.Columns(gCols.horas).HeaderText = LANG.GetTextoLang("gvcHoras")
        dgvTurnos.Columns(gCols.horas).DefaultCellStyle.Format = "hh:mm"

        dgvTurnos.Columns(gCols.Tramo1HoraE).HeaderText = LANG.GetTextoLang("gvcTram1HoraE")
        dgvTurnos.Columns(gCols.Tramo1HoraE).DefaultCellStyle.Format = "hh:mm"

        dgvTurnos.Columns(gCols.Tramo1HoraS).HeaderText = LANG.GetTextoLang("gvcTram1HoraS")
        dgvTurnos.Columns(gCols.Tramo1HoraS).DefaultCellStyle.Format = "hh:mm"

        dgvTurnos.Columns(gCols.Tramo2HoraE).HeaderText = LANG.GetTextoLang("gvcTram2HoraE")
        dgvTurnos.Columns(gCols.Tramo2HoraE).DefaultCellStyle.Format = "hh:mm"

        dgvTurnos.Columns(gCols.Tramo2HoraS).HeaderText = LANG.GetTextoLang("gvcTram2HoraS")
        dgvTurnos.Columns(gCols.Tramo2HoraS).DefaultCellStyle.Format = "hh:mm"

        dgvTurnos.Columns(gCols.Tramo3HoraE).HeaderText = LANG.GetTextoLang("gvcTram3HoraE")
        dgvTurnos.Columns(gCols.Tramo3HoraE).DefaultCellStyle.Format = "hh:mm"

        dgvTurnos.Columns(gCols.Tramo3HoraS).HeaderText = LANG.GetTextoLang("gvcTram3HoraS")
        dgvTurnos.Columns(gCols.Tramo3HoraS).DefaultCellStyle.Format = "hh:mm"

        dgvTurnos.Columns(gCols.Tramo4HoraE).HeaderText = LANG.GetTextoLang("gvcTram4HoraE")
        dgvTurnos.Columns(gCols.Tramo4HoraE).DefaultCellStyle.Format = "hh:mm"

        dgvTurnos.Columns(gCols.Tramo4HoraS).HeaderText = LANG.GetTextoLang("gvcTram4HoraS")
        dgvTurnos.Columns(gCols.Tramo4HoraS).DefaultCellStyle.Format = "hh:mm"
    End Sub

    Private Sub cargarMenuContextual()
        cmsGrid.Items(itemsCmsGrid.Añadir).Text = LANG.GetTextoLang("tsmiAnyadir")
        cmsGrid.Items(itemsCmsGrid.Editar).Text = LANG.GetTextoLang("tsmiEditar")
        cmsGrid.Items(itemsCmsGrid.Borrar).Text = LANG.GetTextoLang("tsmiBorrar")
    End Sub

    ''' <summary>
    ''' With an empty grid nothing is set, and selectedItem and selectedRow keep their earlier
    ''' values.
    ''' </summary>
    Private Sub selectIniItem()
        Dim id As String
        Dim name As String
        If dgvTurnos.Rows.Count = 0 Then Exit Sub
        id = dgvTurnos.Rows(0).Cells(gCols.IdTurno).Value.ToString
        name = dgvTurnos.Rows(0).Cells(gCols.Nombre).Value.ToString
        selectedItem = id & "|" & name
        selectedRow = 0
    End Sub

    ''' <summary>
    ''' Turns all three items back on before each mouse down, so limits applied for one click do not
    ''' carry over to the next.
    ''' </summary>
    Private Sub habilitarBotonesMenuContextual()
        cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = True
        cmsGrid.Items(itemsCmsGrid.Editar).Enabled = True
        cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = True
    End Sub

    ''' <summary>
    ''' Parses the hidden colour text, for example "0|128|255" into red 0, green 128 and blue 255,
    ''' and sets it as the background of the row's ColorAux cell. The text must hold three integer
    ''' parts separated by pipes, or the parsing throws.
    ''' </summary>
    Private Sub dgvTurnos_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvTurnos.CellFormatting
        Dim color As Color
        Dim aux As String
        Dim cadena() As String

        aux = dgvTurnos.Rows(e.RowIndex).Cells(gCols.Color).Value.ToString
        cadena = aux.Split("|"c)
        color = Color.FromArgb(Integer.Parse(cadena(0)), Integer.Parse(cadena(1)), Integer.Parse(cadena(2)))

        dgvTurnos.Rows(e.RowIndex).Cells(gCols.ColorAux).Style.BackColor = color

        aux = Format(dgvTurnos.Rows(e.RowIndex).Cells(gCols.NumeroTramos).Value, "00")
    End Sub

    ''' <summary>
    ''' When a row becomes current, each cell's selection colour is set to the shift's colour, so
    ''' the highlighted row shows that colour instead of the default.
    ''' </summary>
    Private Sub dgvTurnos_RowEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTurnos.RowEnter
        Dim color As Color
        Dim aux As String
        Dim cadena() As String
        Dim column As System.Windows.Forms.DataGridViewColumn

        aux = dgvTurnos.Rows(e.RowIndex).Cells(gCols.Color).Value.ToString
        cadena = aux.Split("|"c)
        color = Color.FromArgb(Integer.Parse(cadena(0)), Integer.Parse(cadena(1)), Integer.Parse(cadena(2)))

        For Each column In dgvTurnos.Columns
            dgvTurnos.Rows(e.RowIndex).Cells(column.Name).Style.SelectionBackColor = color
        Next
    End Sub

    Private Sub dgvTurnos_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTurnos.CellDoubleClick
        Dim formMod As frmTurnosMod_BAK
        Dim codigo As String

        ' Row index -1 is the column header, which opens nothing.
        If e.RowIndex = -1 Then Exit Sub

        codigo = dgvTurnos.Rows(e.RowIndex).Cells(gCols.IdTurno).Value
        If codigo = "" Then Exit Sub

        '-- Creamos el formulario de modificación.
        If Aplicacion.Rol = Aplicacion.roles.gestor Then
            formMod = New frmTurnosMod_BAK(Modo.Vista, codigo)
        Else
            ' A demo database also opens in view mode, so only non-gestor users on a real database
            ' get Modo.Edicion.
            If ConfigBD.BDDemo Then
                formMod = New frmTurnosMod_BAK(Modo.Vista, codigo)
            Else
                formMod = New frmTurnosMod_BAK(Modo.Edicion, codigo)
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        formMod.ShowDialog()
        formMod.Dispose()
        Me.Cursor = Cursors.Default
        ' Cancel skips the reload. Any other result reloads the grid and refreshes the Turno
        ' section of the parent frmMain tree view.
        If formMod.DialogResult = DialogResult.Cancel Then Exit Sub
        cargarGrid()
        ' The cast relies on the parent form being frmMain.
        Dim fMain As frmMain = Me.ParentForm
        fMain.SetTreeview(frmMain.Secciones.Turno)
    End Sub

    Private Sub dgvTurnos_CellMouseDown(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvTurnos.CellMouseDown
        Dim id As String
        Dim nombre As String
        Dim fMain As frmMain
        Dim color As Color
        Dim aux As String
        Dim cadena() As String
        Dim column As System.Windows.Forms.DataGridViewColumn

        If e.RowIndex = -1 Then Exit Sub

        ' Enables the main form's action links, then turns off actions 1 and 3 and their pictures
        ' for the gestor role.
        fMain = Me.ParentForm
        fMain.habilitarLinkLabels()
        If Aplicacion.Rol = Aplicacion.roles.gestor Then
            fMain.lklbAccion1.Enabled = False
            fMain.pbAccion1.Enabled = False
            fMain.lklbAccion3.Enabled = False
            fMain.pbAccion3.Enabled = False
        End If

        habilitarBotonesMenuContextual()

        '-- Seleccionamos el elemento para que se resalte
        selectedRow = e.RowIndex

        ' A right click selects the row under the pointer, so the context menu acts on the row the
        ' user sees. For gestor, Add and Delete are then turned off, leaving only Edit.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            dgvTurnos.Rows(e.RowIndex).Selected = True
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case Aplicacion.Rol
                Case Aplicacion.roles.gestor
                    cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False
                    cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False
            End Select
        End If

        id = dgvTurnos.Rows(e.RowIndex).Cells(gCols.IdTurno).Value.ToString
        nombre = dgvTurnos.Rows(e.RowIndex).Cells(gCols.Nombre).Value.ToString
        selectedItem = id & "|" & nombre
        ' The tree view's Tag is reset each time a grid row is picked.
        fMain.tvMnuIzq.Tag = Nothing

        ' Establecemos el color de fondo "seleccionado"
        aux = dgvTurnos.Rows(e.RowIndex).Cells(gCols.Color).Value.ToString
        ' Uses the same R|G|B parsing as RowEnter, so the clicked row gets the shift's selection
        ' colour here as well.
        cadena = aux.Split("|"c)
        color = Color.FromArgb(Integer.Parse(cadena(0)), Integer.Parse(cadena(1)), Integer.Parse(cadena(2)))

        For Each column In dgvTurnos.Columns
            dgvTurnos.Rows(e.RowIndex).Cells(column.Name).Style.SelectionBackColor = color
        Next
    End Sub

    ''' <summary>
    ''' A demo database blocks adding. Otherwise a new-shift dialog opens, and the grid and tree
    ''' view reload whatever the dialog returns.
    ''' </summary>
    Private Sub tsmiAñadirGrid_Click(sender As Object, e As EventArgs) Handles tsmiAñadirGrid.Click
        Dim frmMod As frmTurnosMod_BAK
        If ConfigBD.BDDemo Then
            MessageBox.Show("En la demo no se pueden añadir turnos.", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        frmMod = New frmTurnosMod_BAK(Modo.Nuevo)
        frmMod.ShowDialog()
        frmMod.Dispose()
        cargarGrid()
        Dim fMain As frmMain = Me.ParentForm
        fMain.SetTreeview(frmMain.Secciones.Turno)
    End Sub

    Private Sub tsmiEditarGrid_Click(sender As Object, e As EventArgs) Handles tsmiEditarGrid.Click
        Dim fMod As frmTurnosMod_BAK
        ' Edit acts on selectedRow, which is set by selectIniItem or by the last mouse down, not
        ' by the keyboard. A reload may have left it past the last row.
        If selectedRow > dgvTurnos.Rows.Count - 1 Then Exit Sub
        Dim codigo As String = dgvTurnos.Rows(selectedRow).Cells(gCols.IdTurno).Value
        ' An empty id ends Edit without opening anything.
        If codigo = "" Then Exit Sub
        If Aplicacion.Rol = Aplicacion.roles.gestor Then
            fMod = New frmTurnosMod_BAK(Modo.Vista, codigo)
        Else
            If ConfigBD.BDDemo Then
                fMod = New frmTurnosMod_BAK(Modo.Vista, codigo)
            Else
                fMod = New frmTurnosMod_BAK(Modo.Edicion, codigo)
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        fMod.ShowDialog()
        fMod.Dispose()
        Me.Cursor = Cursors.Default
        ' As with a double click, Cancel leaves the grid as it is.
        If fMod.DialogResult = DialogResult.Cancel Then Exit Sub
        cargarGrid()
        Dim fMain As frmMain = Me.ParentForm
        fMain.SetTreeview(frmMain.Secciones.Turno)
    End Sub

    Private Sub tsmiBorrarGrid_Click(sender As Object, e As EventArgs) Handles tsmiBorrarGrid.Click
        Dim Nombre As String
        Dim fClave As String
        Dim sMsgConfirm As String
        Dim fMain As frmMain
        Dim fMod As frmTurnosMod_BAK

        ' Delete checks demo mode and the row bound first, then asks Turnos.puedoBorrarTurno
        ' whether the shift may be removed. Only after that does it ask the user to confirm.
        If ConfigBD.BDDemo Then
            MessageBox.Show("En la demo no se pueden borrar turnos.", Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If selectedRow > dgvTurnos.Rows.Count - 1 Then Exit Sub
        fClave = dgvTurnos.Rows(selectedRow).Cells(gCols.IdTurno).Value.ToString
        Nombre = dgvTurnos.Rows(selectedRow).Cells(gCols.Nombre).Value.ToString

        ' This dialog instance is used only to call BorrarRegistroPorPK and is never shown.
        fMod = New frmTurnosMod_BAK(Modo.Nuevo)

        If Turnos.puedoBorrarTurno(CInt(fClave)) Then
            sMsgConfirm = LANG.GetTextoLang("sMsgBorrar")
            ' The prompt joins the sMsgBorrar text, the shift name and a question mark. Only Yes
            ' deletes the row by primary key in the CynoLin list.
            If MessageBox.Show(sMsgConfirm & " " & Nombre & "?", Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then fMod.BorrarRegistroPorPK(fClave, Nothing, myADO.tBDLista.CynoLin)
        Else
            sMsgConfirm = LANG.GetTextoLang("sMsgNoBorrarTurno")
            MessageBox.Show(sMsgConfirm, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' The tree view and grid are refreshed on every path past the bound check, including when
        ' nothing was deleted.
        fMain = Me.ParentForm
        fMain.SetTreeview(frmMain.Secciones.Turno)
        cargarGrid()
    End Sub

    ''' <summary>
    ''' Overridden with an empty body, so the key hook from frmContainerGrid does nothing on this
    ''' form.
    ''' </summary>
    Protected Overrides Sub TeclaPresionada(e As KeyEventArgs)
    End Sub

End Class
