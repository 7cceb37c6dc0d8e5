''' <summary>
''' Shows a grid of holiday calendars at three levels, company (Nivel 0), department (1) and user
''' (2), and lets the user add, view, edit or delete them through the modal frmCalendarioMod.
''' cargarGrid binds the grid and stores the first row's keys in dgvCalendario.Tag as
''' "PK1|PK2|Nivel". Each mouse-down replaces Tag with the clicked row, and the handlers read the
''' year from Tag's second field whenever a row's PK2 is DBNull. selectedRow, also set on
''' mouse-down, is the row the context-menu items act on. After a confirmed dialog or a delete, the
''' grid is reloaded for the Tag year and the parent frmMain treeview is refreshed, while link
''' labels and menu items are enabled or disabled by role and by whether the row's calendar already
''' exists.
''' </summary>
Public Class frmCalendario

  ''' <summary>
  ''' True only while cargarGrid rebinds the grid. CellFormatting returns at once while it is set,
  ''' so no existence lookups run against rows that are still being built.
  ''' </summary>
  Private bBindingGrid As Boolean

  ''' <summary>
  ''' Column positions after the image column has been inserted at index 0. PK2 holds the year and
  ''' PK1 holds the department or user id, as the existence checks and deletes below use them. PK1,
  ''' PK2 and Nivel are hidden by estiloGrid.
  ''' </summary>
  Private Enum gCols As Integer
    Imagen = 0
    Calendario = 1
    DiasVac = 2
    VacDisfrutadas = 3
    VacPendientes = 4
    PK1 = 5
    PK2 = 6
    Nivel = 7
  End Enum

  ''' <summary>
  ''' Indexes into cmsGrid.Items, so they follow the order of the items in that menu.
  ''' </summary>
  Private Enum itemsCmsGrid As Integer
    Añadir = 0
    Editar = 1
    Borrar = 2
  End Enum

  Private Sub frmCalendario_Load(sender As Object, e As EventArgs) Handles Me.Load

    BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)

    TituloForm = LANG.GetTextoLang("titCalendario")
    Text = CStr(TituloForm)

    ' With no company calendar for the current year, the user is first sent to create one. The
    ' grid then loads in either case, because cargarGrid falls back to a stored year.
    If Not Calendarios.ExisteCalendarioAño(Now.Year) Then
      MessageBox.Show(LANG.GetTextoLang("sMsgFalloCal"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)

      Dim frmCalendarioMod As New frmCalendarioMod(Modo.Nuevo, -1, Now.Year, Departamentos.Nivel.EMPRESA)
      Call frmCalendarioMod.ShowDialog()
      cargarGrid(Now.Year)
      estiloGrid()
      cargarMenuContextual()
      AddEntradasDiccFiltro()

    Else
      cargarGrid(Now.Year)
      estiloGrid()
      cargarMenuContextual()

      selectedRow = 0

      Dim PK1 As String
      Dim PK2 As String
      Dim nNivel As String

      ' Row 0 is read without a count check, so this branch expects the grid to hold at least one
      ' row. Example Tag for a department row: "7|2024|1".
      PK1 = dgvCalendario.Rows(0).Cells(gCols.PK1).Value.ToString
      PK2 = dgvCalendario.Rows(0).Cells(gCols.PK2).Value.ToString
      nNivel = dgvCalendario.Rows(0).Cells(gCols.Nivel).Value.ToString
      dgvCalendario.Tag = PK1 & "|" & PK2 & "|" & nNivel

      ' Only action 1 can be disabled here. The full enable/disable pass runs on each mouse-down.
      deshabilitaLinkLabels()
      AddEntradasDiccFiltro()

    End If

  End Sub

  ''' <summary>
  ''' Refreshes the title and grid headers after a language change. The context-menu texts are set
  ''' only by cargarMenuContextual during load.
  ''' </summary>
  Public Sub iniLang()

    TituloForm = LANG.GetTextoLang("titCalendario")
    Text = CStr(TituloForm)

    estiloGrid()

  End Sub

  ''' <summary>
  ''' A year with no rows is replaced by the latest stored year. With no calendar at all the grid
  ''' stays empty.
  ''' </summary>
  Public Sub cargarGrid(anyo As Integer, Optional nDeptId As Integer = -1, Optional nUserId As Integer = -1)
    Dim ImgCol As DataGridViewImageColumn
    ' A Static local in an instance method is kept per form instance, so the image column is
    ' inserted only on the first load of this form and later reloads reuse it.
    Static bPrimeraCarga As Boolean = True
    Dim frmMain As frmMain

    If Not Calendarios.ExisteCalendarioAño(anyo) Then
      Dim dtGeneral As DataTable = Calendarios.CargarCalendarioGeneral
      ' The year becomes the value in the first row and first column of CargarCalendarioGeneral's
      ' result. If that table is empty, the requested year is kept.
      If dtGeneral.Rows.Count > 0 Then anyo = Convert.ToInt32(dtGeneral.Rows(0)(0))
    End If

    bBindingGrid = True


    ' The form must be hosted in frmMain; the cast is used below to read the left menu's Tag.
    frmMain = DirectCast(Me.ParentForm, frmMain)


    ' The data source depends on the configured input. For any other setting dvGrid is not
    ' assigned here and keeps its previous view.
    If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
      dvGrid = Calendarios.CargarGridCalendarios(myADO.tBDLista.Biostar, anyo, nDeptId, nUserId).DefaultView
    ElseIf ConfigAPP.configInput = ConfigAPP.eConfigInput.BiominiTeclado Then
      dvGrid = Calendarios.CargarGridCalendarios(myADO.tBDLista.CynoLin, anyo, nDeptId, nUserId).DefaultView
    End If

    dgvCalendario.DataSource = dvGrid

    ImgCol = New System.Windows.Forms.DataGridViewImageColumn
    ' The greyed icon is the default for each row. CellFormatting swaps in the normal icon for
    ' rows whose calendar exists.
    ImgCol.Image = My.Resources.calendar_disabled_2


    If bPrimeraCarga Then
      dgvCalendario.Columns.Insert(0, ImgCol)
    End If


    ' The inherited filter is reapplied so an active search survives the reload. If it leaves no
    ' rows, the tag is left as it was.
    dvGrid.RowFilter = sFiltroGrid
    If dgvCalendario.Rows.Count > 0 Then
      dgvCalendario.Tag = dgvCalendario.Rows(0).Cells(gCols.PK1).Value.ToString & "|" & _
                    dgvCalendario.Rows(0).Cells(gCols.PK2).Value.ToString & "|" & _
                    dgvCalendario.Rows(0).Cells(gCols.Nivel).Value.ToString
    End If

    ' The title takes the year from Tag field 1. When the left menu's Tag is "1", the department
    ' name is appended, so Tag "7|2024|1" gives "<title> - 2024 - Dept. <name>". CellMouseDown
    ' clears that Tag, so after a click the department part is dropped on the next reload. Only
    ' TituloForm is set here, not Text.
    If Not frmMain.tvMnuIzq.Tag Is Nothing And Not dgvCalendario.Tag Is Nothing Then
      If frmMain.tvMnuIzq.Tag.ToString = "1" Then
        ' The name is looked up by the nDeptId argument, not by Tag field 0, and row 0 of the
        ' result is read directly.
        Dim dtDeptNombre As DataTable = Departamentos.CargarNombrePorPK(CStr(nDeptId))

        TituloForm = LANG.GetTextoLang("titCalendario") & " - " & dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1) & " - Dept. " & dtDeptNombre.Rows(0)(0).ToString
      Else
        TituloForm = LANG.GetTextoLang("titCalendario") & " - " & dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1)
      End If
    End If

    bBindingGrid = False
    bPrimeraCarga = False
    ' Mono makes new columns each time DataSource is set, so the style is applied again.
    estiloGrid()

  End Sub

  ''' <summary>
  ''' Registers Calendario as the only filterable field, as text. The collection is cleared first so
  ''' that repeated calls start from an empty set.
  ''' </summary>
  Public Sub AddEntradasDiccFiltro()
    Dim campo As stCampoFiltro

    diccFiltroGrid.Clear()

    campo.NombreCampo = "Calendario"
    campo.TipoCampo = myADO.tBDTipo.Texto
    diccFiltroGrid.Add(campo.NombreCampo, campo)


  End Sub

  ''' <summary>
  ''' Column indexes come from gCols, so the image column must already sit at index 0. This runs
  ''' after every bind and from iniLang.
  ''' </summary>
  Private Sub estiloGrid()

    Me.dgvCalendario.EnableHeadersVisualStyles = False
    Me.dgvCalendario.ColumnHeadersDefaultCellStyle.BackColor = Constantes.colorCabeceraGrid

    dgvCalendario.Columns(gCols.Imagen).HeaderText = ""
    dgvCalendario.Columns(gCols.Imagen).Width = 25
    dgvCalendario.Columns(gCols.Calendario).HeaderText = LANG.GetTextoLang("gvcCalendario")
    dgvCalendario.Columns(gCols.Calendario).Width = 300
    dgvCalendario.Columns(gCols.DiasVac).HeaderText = LANG.GetTextoLang("gvcDiasVac")
    dgvCalendario.Columns(gCols.VacDisfrutadas).HeaderText = LANG.GetTextoLang("gvcDiasVacDisfrutadas")
    dgvCalendario.Columns(gCols.VacPendientes).HeaderText = LANG.GetTextoLang("gvcDiasVacPendientes")
    dgvCalendario.Columns(gCols.PK1).Visible = False
    dgvCalendario.Columns(gCols.PK2).Visible = False
    dgvCalendario.Columns(gCols.Nivel).Visible = False

  End Sub

  Private Sub cargarMenuContextual()

    cmsGrid.Items(itemsCmsGrid.Añadir).Text = LANG.GetTextoLang("tsmiAnyadir")
    cmsGrid.Items(itemsCmsGrid.Editar).Text = LANG.GetTextoLang("tsmiEditar")
    cmsGrid.Items(itemsCmsGrid.Borrar).Text = LANG.GetTextoLang("tsmiBorrar")

  End Sub

  ''' <summary>
  ''' Parses Tag as PK1|PK2|Nivel. For Nivel 0 only the year is checked; for 1 and 2 the year is
  ''' checked together with the department or user id from PK1. Only lklbAccion1 is changed here.
  ''' </summary>
  Private Sub deshabilitaLinkLabels()
    Dim frmMain As frmMain = DirectCast(Me.ParentForm, frmMain)

    Dim nivel, PK1, PK2 As String

    PK1 = dgvCalendario.Tag.ToString.Split("|".ToCharArray)(0)
    PK2 = dgvCalendario.Tag.ToString.Split("|".ToCharArray())(1)
    nivel = dgvCalendario.Tag.ToString.Split("|".ToCharArray())(2)

    Select Case nivel
      Case "0"
        If Calendarios.ExisteCalendarioAño(CInt(PK2)) Then
          frmMain.lklbAccion1.Enabled = False
        End If

      Case "1"
        If Calendarios.ExisteCalendarioDept(CInt(PK2), CInt(PK1)) Then
          frmMain.lklbAccion1.Enabled = False
        End If

      Case "2"
        If Calendarios.ExisteCalendarioUser(CInt(PK2), CInt(PK1)) Then
          frmMain.lklbAccion1.Enabled = False
        End If

    End Select

  End Sub

  ''' <summary>
  ''' Resets all three actions to enabled so CellMouseDown can apply its restrictions from a known
  ''' state.
  ''' </summary>
  Private Sub habilitaLinkLabels()
    Dim frmMain As frmMain = DirectCast(Me.ParentForm, frmMain)

    frmMain.lklbAccion1.Enabled = True
    frmMain.pbAccion1.Enabled = True
    frmMain.lklbAccion2.Enabled = True
    frmMain.pbAccion2.Enabled = True
    frmMain.lklbAccion3.Enabled = True
    frmMain.pbAccion3.Enabled = True

  End Sub

  Private Sub habilitarBotonesMenuContextual()
    cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = True
    cmsGrid.Items(itemsCmsGrid.Editar).Enabled = True
    cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = True
  End Sub

  Private Sub dgvCalendario_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCalendario.CellDoubleClick

    If e.RowIndex = -1 Then Return

    Dim PK1, PK2, nivel As String

    PK1 = CStr(dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK1).Value)

    ' A DBNull year becomes "-1". The editor then receives the year from Tag field 1 instead.
    If dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK2).Value Is System.DBNull.Value Then
      PK2 = -1
    Else
      PK2 = CStr(dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK2).Value)
    End If

    nivel = CStr(dgvCalendario.Rows(e.RowIndex).Cells(gCols.Nivel).Value)

    ' The gestor role always gets Vista mode. Other roles get Nuevo when PK2 was missing and
    ' Edicion otherwise.
    If PK1 <> "" And PK2 <> "" Then
      Dim frmCalendarioMod As frmCalendarioMod

      If PK2 = -1 Then
        If Aplicacion.Rol = Aplicacion.roles.gestor Then
          frmCalendarioMod = New frmCalendarioMod(Modo.Vista, PK1, dgvCalendario.Tag.ToString.Split("|".ToCharArray())(1), nivel)
        Else
          frmCalendarioMod = New frmCalendarioMod(Modo.Nuevo, PK1, dgvCalendario.Tag.ToString.Split("|".ToCharArray())(1), nivel)

        End If

      Else
        If Aplicacion.Rol = Aplicacion.roles.gestor Then
          frmCalendarioMod = New frmCalendarioMod(Modo.Vista, PK1, PK2, nivel)
        Else
          frmCalendarioMod = New frmCalendarioMod(Modo.Edicion, PK1, PK2, nivel)
        End If

      End If

      Me.Cursor = Cursors.WaitCursor
      frmCalendarioMod.ShowDialog()
      Me.Cursor = Cursors.Default
      ' Any result other than Cancel reloads the grid and refreshes the treeview. The mouse-down
      ' that precedes the double-click has already set Tag to this row, so field 1 is this row's
      ' year, or the previous year if the row has none.
      If Not frmCalendarioMod.DialogResult = DialogResult.Cancel Then
        cargarGrid(CInt(dgvCalendario.Tag.ToString.Split("|".ToCharArray())(1)))

        Dim frmMain As frmMain = DirectCast(Me.ParentForm, frmMain)
        frmMain.SetTreeview(Global.Main.frmMain.Secciones.Calendario)

      End If

    End If

  End Sub

  Private Sub dgvCalendario_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvCalendario.CellFormatting

    Dim PK1 As String
    Dim sNivel As String
    Dim nPK2, nivel As String

    ' The image cell's Tag "x" marks rows that have already been checked, so the database lookup
    ' runs once per row instead of on every repaint. The mark is set before the lookup.
    If Me.bBindingGrid Then Return
    If dgvCalendario.Rows(e.RowIndex).Cells(gCols.Imagen).Tag = "x" Then Exit Sub

    PK1 = CStr(dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK1).Value)

    If dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK2).Value Is System.DBNull.Value Then
      ' A DBNull year becomes "-1", and that value is then passed as the year to the existence
      ' check.
      nPK2 = -1
    Else
      nPK2 = CStr(dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK2).Value)
    End If


    sNivel = CStr(dgvCalendario.Rows(e.RowIndex).Cells(gCols.Nivel).Value)
    dgvCalendario.Rows(e.RowIndex).Cells(gCols.Imagen).Tag = "x"

    If PK1 <> "" And nPK2 <> "" Then

      nivel = sNivel

      ' Nivel 0 checks the year alone; levels 1 and 2 also pass the department or user id from
      ' PK1. Rows that fail the check keep the greyed icon.
      Select Case nivel
        Case "0"
          If Calendarios.ExisteCalendarioAño(nPK2) Then
            dgvCalendario.Rows(e.RowIndex).Cells(gCols.Imagen).Value = My.Resources.calendar
          End If

        Case "1"
          If Calendarios.ExisteCalendarioDept(nPK2, CInt(PK1)) Then
            dgvCalendario.Rows(e.RowIndex).Cells(gCols.Imagen).Value = My.Resources.calendar
          End If

        Case "2"
          If Calendarios.ExisteCalendarioUser(nPK2, CInt(PK1)) Then
            dgvCalendario.Rows(e.RowIndex).Cells(gCols.Imagen).Value = My.Resources.calendar
          End If

      End Select

    End If

  End Sub

  Private Sub dgvCalendario_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvCalendario.CellMouseDown

    If e.RowIndex = -1 Then Return

    Dim PK1, PK2, nivel As String
    Dim nRol As Integer

    ' Every click starts with all actions and menu items enabled, then disables the ones that
    ' don't apply.
    habilitaLinkLabels()

    Dim frmMain As frmMain = DirectCast(Me.ParentForm, frmMain)

    nRol = Aplicacion.Rol

    ' The gestor role loses actions 1 and 3 on any click. Add and delete in the menu are only
    ' disabled on a right click.
    If nRol = Aplicacion.roles.gestor Then
      frmMain.lklbAccion1.Enabled = False
      frmMain.pbAccion1.Enabled = False
      frmMain.lklbAccion3.Enabled = False
      frmMain.pbAccion3.Enabled = False
    End If


    habilitarBotonesMenuContextual()

    selectedRow = e.RowIndex
    ' Clearing the left menu's Tag stops cargarGrid from adding the department name to the title.
    frmMain.tvMnuIzq.Tag = Nothing

    If e.Button = MouseButtons.Right Then
      dgvCalendario.Rows(e.RowIndex).Selected = True
    End If

    If e.Button = MouseButtons.Right Then
      nRol = Aplicacion.Rol
      If nRol = Aplicacion.roles.gestor Then
        cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False
        cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False
      End If
    End If


    PK1 = CStr(dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK1).Value)

    If dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK2).Value Is System.DBNull.Value Then
      ' Here a DBNull year is taken from the previous Tag rather than set to -1, so the new Tag
      ' keeps a usable year. Example: old Tag "7|2024|1" and a level-1 row with PK1 9 and no year
      ' give "9|2024|1".
      PK2 = dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1)
    Else
      PK2 = CStr(dgvCalendario.Rows(e.RowIndex).Cells(gCols.PK2).Value)
    End If

    nivel = CStr(dgvCalendario.Rows(e.RowIndex).Cells(gCols.Nivel).Value)
    dgvCalendario.Tag = PK1 & "|" & PK2 & "|" & nivel

    If PK1 <> "" And PK2 <> "" Then

      ' An existing calendar disables add (action 1 and Añadir). A missing one disables edit and
      ' delete (actions 2 and 3 with Editar and Borrar), since there is nothing yet to change.
      Select Case nivel

        Case "0"
          If Calendarios.ExisteCalendarioAño(CInt(PK2)) Then

            frmMain.lklbAccion1.Enabled = False
            frmMain.pbAccion1.Enabled = False
            cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False

          Else

            frmMain.lklbAccion2.Enabled = False
            frmMain.pbAccion2.Enabled = False
            frmMain.lklbAccion3.Enabled = False
            frmMain.pbAccion3.Enabled = False
            cmsGrid.Items(itemsCmsGrid.Editar).Enabled = False
            cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False

          End If

        Case "1"
          If Calendarios.ExisteCalendarioDept(CInt(PK2), CInt(PK1)) Then

            frmMain.lklbAccion1.Enabled = False
            frmMain.pbAccion1.Enabled = False
            cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False

          Else

            frmMain.lklbAccion2.Enabled = False
            frmMain.pbAccion2.Enabled = False
            frmMain.lklbAccion3.Enabled = False
            frmMain.pbAccion3.Enabled = False
            cmsGrid.Items(itemsCmsGrid.Editar).Enabled = False
            cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False

          End If


        Case "2"
          If Calendarios.ExisteCalendarioUser(CInt(PK2), CInt(PK1)) Then

            frmMain.lklbAccion1.Enabled = False
            frmMain.pbAccion1.Enabled = False
            cmsGrid.Items(itemsCmsGrid.Añadir).Enabled = False

          Else

            frmMain.lklbAccion2.Enabled = False
            frmMain.pbAccion2.Enabled = False
            frmMain.lklbAccion3.Enabled = False
            frmMain.pbAccion3.Enabled = False
            cmsGrid.Items(itemsCmsGrid.Editar).Enabled = False
            cmsGrid.Items(itemsCmsGrid.Borrar).Enabled = False

          End If

      End Select


    End If

  End Sub

  ''' <summary>
  ''' This always opens in Nuevo mode, whatever the role. When PK2 is missing, the year comes from
  ''' Tag. Any Nivel other than 0, 1 or 2 leaves frmCalendarioMod as Nothing.
  ''' </summary>
  Private Sub tsmiAñadirGrid_Click(sender As Object, e As EventArgs) Handles tsmiAñadirGrid.Click

    Dim PK1, PK2, nivel As String

    ' selectedRow comes from the last mouse-down on a cell.
    PK1 = CStr(dgvCalendario.Rows(selectedRow).Cells(gCols.PK1).Value)

    If dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value Is System.DBNull.Value Then
      PK2 = -1
    Else
      PK2 = CStr(dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value)
    End If

    nivel = CStr(dgvCalendario.Rows(selectedRow).Cells(gCols.Nivel).Value)

    If PK1 <> "" And PK2 <> "" Then

      Dim frmCalendarioMod As frmCalendarioMod

      Select Case nivel

        Case "0"
          ' At company level PK1 is passed as -1, and the level passed is taken from the case
          ' rather than from the row's value.
          If PK2 = -1 Then
            frmCalendarioMod = New frmCalendarioMod(Modo.Nuevo, -1, Convert.ToInt32(dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1)), Departamentos.Nivel.EMPRESA)
          Else
            frmCalendarioMod = New frmCalendarioMod(Modo.Nuevo, -1, PK2, Departamentos.Nivel.EMPRESA)
          End If

        Case "1"
          If PK2 = -1 Then
            frmCalendarioMod = New frmCalendarioMod(Modo.Nuevo, PK1, Convert.ToInt32(dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1)), Departamentos.Nivel.DEPARTAMENTO)
          Else
            frmCalendarioMod = New frmCalendarioMod(Modo.Nuevo, PK1, PK2, Departamentos.Nivel.DEPARTAMENTO)
          End If

        Case "2"
          If PK2 = -1 Then
            frmCalendarioMod = New frmCalendarioMod(Modo.Nuevo, PK1, Convert.ToInt32(dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1)), Departamentos.Nivel.USUARIO)
          Else
            frmCalendarioMod = New frmCalendarioMod(Modo.Nuevo, PK1, PK2, Departamentos.Nivel.USUARIO)
          End If
      End Select

      Me.Cursor = Cursors.WaitCursor
      frmCalendarioMod.ShowDialog()
      Me.Cursor = Cursors.Default

      If Not frmCalendarioMod.DialogResult = DialogResult.Cancel Then
        cargarGrid(CInt(dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1)))
        Dim frmMain As frmMain = DirectCast(Me.ParentForm, frmMain)
        frmMain.SetTreeview(Global.Main.frmMain.Secciones.Calendario)

      End If

    End If


  End Sub

  ''' <summary>
  ''' The role split is the same as on double-click: the gestor role views, other roles add or edit.
  ''' </summary>
  Private Sub tsmiEditarGrid_Click(sender As Object, e As EventArgs) Handles tsmiEditarGrid.Click

    Dim PK1, PK2, nivel As String

    ' selectedRow comes from the last mouse-down, and Tag field 1 supplies the year when PK2 is
    ' DBNull.
    PK1 = CStr(dgvCalendario.Rows(selectedRow).Cells(gCols.PK1).Value)

    If dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value Is System.DBNull.Value Then
      PK2 = -1
    Else
      PK2 = CStr(dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value)
    End If


    nivel = CStr(dgvCalendario.Rows(selectedRow).Cells(gCols.Nivel).Value)

    If PK1 <> "" And PK2 <> "" Then

      Dim frmCalendarioMod As frmCalendarioMod
      If PK2 = -1 Then
        If Aplicacion.Rol = Aplicacion.roles.gestor Then
          frmCalendarioMod = New frmCalendarioMod(Modo.Vista, PK1, dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1), nivel)
        Else
          frmCalendarioMod = New frmCalendarioMod(Modo.Nuevo, PK1, dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1), nivel)
        End If

      Else
        If Aplicacion.Rol = Aplicacion.roles.gestor Then
          frmCalendarioMod = New frmCalendarioMod(Modo.Vista, PK1, PK2, nivel)
        Else
          frmCalendarioMod = New frmCalendarioMod(Modo.Edicion, PK1, PK2, nivel)
        End If
      End If

      Me.Cursor = Cursors.WaitCursor
      frmCalendarioMod.ShowDialog()
      Me.Cursor = Cursors.Default

      If Not frmCalendarioMod.DialogResult = DialogResult.Cancel Then
        cargarGrid(CInt(dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1)))

        Dim frmMain As frmMain = DirectCast(Me.ParentForm, frmMain)
        frmMain.SetTreeview(Global.Main.frmMain.Secciones.Calendario)
      End If

    End If

  End Sub

  Private Sub tsmiBorrarGrid_Click(sender As Object, e As EventArgs) Handles tsmiBorrarGrid.Click
    Dim sMsg, sAnyo As String
    Dim nDeptId, nUserId As Integer


    ' sAnyo holds "-1" when the row has no year. The prompt, the delete and the reload below then
    ' all use Tag field 1 instead.
    If dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value Is System.DBNull.Value Then
      sAnyo = -1
    Else
      sAnyo = CStr(dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value)
    End If


    ' The prompt names the year for Nivel 0, and for 1 and 2 the department or user name followed
    ' by the year. Example: a department row with no year and Tag "7|2024|1" gives "<sMsgBorrar>
    ' <name> 2024?".
    Select Case dgvCalendario.Rows(selectedRow).Cells(gCols.Nivel).Value

      Case "0"
        If sAnyo = -1 Then
          sMsg = dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1)
        Else
          sMsg = dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value.ToString
        End If

      Case "1"
        Dim dtDeptNombre As DataTable = Departamentos.CargarNombrePorPK(CStr(dgvCalendario.Rows(selectedRow).Cells(gCols.PK1).Value))

        Dim sNombreDept As String = CStr(dtDeptNombre.Rows(0)(0))

        If sAnyo = -1 Then
          sMsg = sNombreDept & " " & dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1)
        Else
          sMsg = sNombreDept & " " & dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value.ToString
        End If

      Case "2"
        Dim dtUserNombre As DataTable = Usuarios.CargarNombreUsuarioPorPK(CStr(dgvCalendario.Rows(selectedRow).Cells(gCols.PK1).Value))

        Dim sNombreUser As String = CStr(dtUserNombre.Rows(0)(0))

        If sAnyo = -1 Then
          sMsg = sNombreUser & " " & dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1)
        Else
          sMsg = sNombreUser & " " & dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value.ToString
        End If

    End Select

    ' The editor form is created only so that borrarRegistro can be called on it, and it is never
    ' shown.
    Dim frmCalendarioMod As New frmCalendarioMod(Modo.Nuevo)
    Dim sMsgBorrar As String = LANG.GetTextoLang("sMsgBorrar")

    If MessageBox.Show(sMsgBorrar & " " & sMsg & "?", Aplicacion.APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

      ' borrarRegistro receives the year, department id, user id and level. The id that does not
      ' apply to the level is passed as -1.
      Select Case dgvCalendario.Rows(selectedRow).Cells(gCols.Nivel).Value

        Case "0"
          If sAnyo = -1 Then
            frmCalendarioMod.borrarRegistro(Convert.ToInt32(dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1)), -1, -1, Departamentos.Nivel.EMPRESA)
          Else
            frmCalendarioMod.borrarRegistro(Convert.ToInt32(sAnyo), -1, -1, Departamentos.Nivel.EMPRESA)
          End If

        Case "1"
          nDeptId = CInt(dgvCalendario.Rows(selectedRow).Cells(gCols.PK1).Value)
          If sAnyo = -1 Then
            frmCalendarioMod.borrarRegistro(Convert.ToInt32(dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1)), nDeptId, -1, Departamentos.Nivel.DEPARTAMENTO)
          Else
            frmCalendarioMod.borrarRegistro(Convert.ToInt32(sAnyo), nDeptId, -1, Departamentos.Nivel.DEPARTAMENTO)
          End If

        Case "2"
          nUserId = CInt(dgvCalendario.Rows(selectedRow).Cells(gCols.PK1).Value)
          If sAnyo = -1 Then
            frmCalendarioMod.borrarRegistro(Convert.ToInt32(dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1)), -1, nUserId, Departamentos.Nivel.USUARIO)
          Else
            frmCalendarioMod.borrarRegistro(Convert.ToInt32(sAnyo), -1, nUserId, Departamentos.Nivel.USUARIO)
          End If

      End Select

    End If

    ' The treeview and grid are refreshed whether or not the delete was confirmed. If no company
    ' calendar remains for that year, cargarGrid falls back to the year from
    ' CargarCalendarioGeneral.
    Dim frmMain As frmMain = DirectCast(Me.ParentForm, frmMain)
    frmMain.SetTreeview(Global.Main.frmMain.Secciones.Calendario)

    If sAnyo = -1 Then
      cargarGrid(CInt(dgvCalendario.Tag.ToString.Split("|".ToCharArray)(1)))
    Else
      cargarGrid(CInt(dgvCalendario.Rows(selectedRow).Cells(gCols.PK2).Value))
    End If

  End Sub

  ''' <summary>
  ''' The override has an empty body, so this form handles no key presses through it.
  ''' </summary>
  Protected Overrides Sub TeclaPresionada(e As System.Windows.Forms.KeyEventArgs)

  End Sub

End Class
