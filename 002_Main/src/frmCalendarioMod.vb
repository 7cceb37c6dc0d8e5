Imports System.Globalization

''' <summary>
''' Calendario anual de un nivel (Departamentos.Nivel): empresa (id -1), departamento o empleado.
''' CadLab guarda el idTurno de cada día del año, en orden de fecha, separados por ';'.
''' </summary>
Public Class frmCalendarioMod
    Inherits frmLinkTableBase

    ''' <summary>
    ''' A Departamentos.Nivel value set in Ini. It selects the table, the code column, how the
    ''' calendar id is found and the name shown.
    ''' </summary>
    Private nivel As Integer
    Private anyo As Integer
    ''' <summary>
    ''' Department or employee id. For the company level, Ini finds the calendar by year alone and
    ''' does not use it.
    ''' </summary>
    Private id As Integer

    ''' <summary>
    ''' idTurno de cada día del año (índice = DayOfYear - 1).
    ''' </summary>
    Private dias() As Integer
    ''' <summary>
    ''' Shifts shown in dgvTurnos. turno() reads codes and colours from it, and calcularTotales
    ''' overwrites its dias and HorasAsignadas columns.
    ''' </summary>
    Private dtTurnos As DataTable

    ''' <summary>
    ''' Posiciones de las columnas de CargarGridTurnosCalendario / CargarGridTurnosCalendarioModoNuevo.
    ''' </summary>
    Private Enum gColsTurnos
        ''' <summary>
        ''' dgvTurnos.Columns is indexed with these values, so they must match the column order of
        ''' the loaded tables. The DefaultView sort does not change column positions.
        ''' </summary>
        idTurno
        codigo
        nombre
        color
        colorAux
        dias
        especial
        ordre
        horas
        HorasAsignadas
    End Enum

#Region "New & Ini"

    ''' <summary>
    ''' Solo para llamar a borrarRegistro.
    ''' </summary>
    Public Sub New(ByVal modo As Integer)
        InitializeComponent()
        modoForm = modo
        clavePK = "id"
    End Sub

    Public Sub New(ByVal modo As Integer, ByVal nId As Integer, ByVal nAnyo As Integer, ByVal nNivel As Integer)
        InitializeComponent()
        modoForm = modo
        clavePK = "id"
        ' Ini runs before Load, which relies on valorPK to choose between loading and creating the
        ' calendar.
        Call Ini(nNivel, nAnyo, nId)
    End Sub

    ''' <summary>
    ''' Tabla, columna del nivel y PK (el id del calendario, -1 si aún no existe).
    ''' </summary>
    Private Sub Ini(ByVal nNivel As Integer, ByVal nAnyo As Integer, ByVal nId As Integer)
        nivel = nNivel
        anyo = nAnyo
        id = nId
        Select Case nivel
            Case Departamentos.Nivel.EMPRESA
                TABLA = "CALENDARIO_GENERAL"
                ' The company level takes the code box off the form and gives it no BDCampo. The
                ' other levels bind it to codDept or codUsu.
                Controls.Remove(tbCodigo)
                ' valorPK holds the calendar's id as text, and existeCalendario reads "-1" as no
                ' calendar yet.
                valorPK = Calendarios.getIdCalendarioGeneral(anyo)
            Case Departamentos.Nivel.DEPARTAMENTO
                TABLA = "CALENDARIO_DEPT"
                tbCodigo.BDCampo = "codDept"
                valorPK = Calendarios.getIdCalendarioDept(id, anyo)
            Case Departamentos.Nivel.USUARIO
                TABLA = "CALENDARIO_USUARIOS"
                tbCodigo.BDCampo = "codUsu"
                valorPK = Calendarios.getIdCalendarioUser(id, anyo)
        End Select
    End Sub

#End Region

#Region "FUNCIONES"

    Private Function existeCalendario() As Boolean
        Return valorPK <> "-1"
    End Function

    Private Function nombreCalendario() As String
        Select Case nivel
            Case Departamentos.Nivel.DEPARTAMENTO
                ' The department or employee must exist, since Rows(0) of an empty result throws.
                ' The year is appended after a space.
                Return Departamentos.CargarNombrePorPK(CStr(id)).Rows(0)(0).ToString & " " & anyo
            Case Departamentos.Nivel.USUARIO
                Return Usuarios.CargarNombreUsuarioPorPK(CStr(id)).Rows(0)(0).ToString & " " & anyo
            Case Else
                Return CStr(anyo)
        End Select
    End Function

    ''' <summary>
    ''' Calendario nuevo: turno laboral ('L') de lunes a viernes y fin de semana ('FS') sábados y domingos.
    ''' </summary>
    Private Function diasPorDefecto() As String
        Dim nLaboral As Integer = Calendarios.getIdTurnoLaboral()
        Dim nFinSemana As Integer = Calendarios.getIdTurnoFinSemana()
        Dim aDias As New List(Of String)
        Dim fecha As Date = New Date(anyo, 1, 1)

        ' One entry per day until the year rolls over (365 or 366), in DayOfYear order. With
        ' laboral id 1 and weekend id 2, a year beginning on a Monday starts "1;1;1;1;1;2;2".
        While fecha.Year = anyo
            If fecha.DayOfWeek = DayOfWeek.Saturday Or fecha.DayOfWeek = DayOfWeek.Sunday Then
                aDias.Add(nFinSemana)
            Else
                aDias.Add(nLaboral)
            End If
            fecha = fecha.AddDays(1)
        End While
        Return String.Join(";", aDias)
    End Function

    ''' <summary>
    ''' Vacaciones de un calendario nuevo: las del empleado (calendario de su departamento o de la empresa),
    ''' las de la empresa para un departamento, 30 si no hay de dónde tomarlas.
    ''' </summary>
    Private Function diasVacPorDefecto() As Integer
        If nivel = Departamentos.Nivel.USUARIO Then
            Return Calendarios.ObtenerDiasVacacionesUser(anyo, id)
        ElseIf nivel = Departamentos.Nivel.DEPARTAMENTO And Calendarios.ExisteCalendarioAño(anyo) Then
            Return Calendarios.cargarCalendarioGeneralPorPK(anyo).Rows(0)("nDiasVac")
        End If
        Return 30
    End Function

    Private Function turno(ByVal idTurno As Integer) As DataRow
        ' The day's idTurno must be among the dtTurnos rows, or indexing the empty match array
        ' throws.
        Return dtTurnos.Select("idTurno = " & idTurno)(0)
    End Function

    ''' <summary>
    ''' Color "R|G|B" de TURNOS.
    ''' </summary>
    Private Function leerColor(ByVal sColor As String) As Color
        ' "255|0|0" gives red. A value with fewer than three parts, or with non-numeric parts,
        ' throws.
        Dim cadena() As String = sColor.Split("|"c)
        Return Color.FromArgb(Integer.Parse(cadena(0)), Integer.Parse(cadena(1)), Integer.Parse(cadena(2)))
    End Function

    ''' <summary>
    ''' Horas de un turno: su columna horas 'HH:MM'.
    ''' </summary>
    Private Function horasTurno(ByVal fila As DataRow) As Decimal
        Dim ts As TimeSpan
        ' "08:00" gives 8 and "07:30" gives 7.5. Text that TimeSpan cannot parse counts as 0
        ' hours.
        If TimeSpan.TryParse(tools.NZ(fila("horas")).ToString, ts) Then Return CDec(ts.TotalHours)
        Return 0
    End Function

    Private Sub iniciarCalendario()
        ' Row m-1 is month m and column d-1 is day d. pintarDias and btAsignar_Click depend on
        ' this layout.
        dgvCalendario.ColumnCount = 31
        dgvCalendario.RowCount = 12
        For d As Integer = 1 To 31
            dgvCalendario.Columns(d - 1).HeaderText = CStr(d)
            dgvCalendario.Columns(d - 1).Width = 26
            ' Not sortable, so clicking a header cannot move cells away from their month and day.
            dgvCalendario.Columns(d - 1).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        For m As Integer = 1 To 12
            dgvCalendario.Rows(m - 1).HeaderCell.Value = StrConv(MonthName(m), VbStrConv.ProperCase)
        Next
    End Sub

    Private Sub pintarDias()
        For m As Integer = 1 To 12
            For d As Integer = 1 To 31
                Dim celda As DataGridViewCell = dgvCalendario.Rows(m - 1).Cells(d - 1)
                ' Days that don't exist, such as 30 February, get no value and a grey background,
                ' since dias has no entry for them.
                If d > Date.DaysInMonth(anyo, m) Then
                    celda.Value = ""
                    celda.Style.BackColor = Color.DarkGray
                Else
                    ' 1 March in a non-leap year is day 60, so its shift is dias(59).
                    Dim fila As DataRow = turno(dias(New Date(anyo, m, d).DayOfYear - 1))
                    celda.Value = fila("codigo")
                    celda.Style.BackColor = leerColor(fila("color"))
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Días y horas de cada turno, vacaciones disfrutadas (turno 'V') y pendientes, horas asignadas y CadLab.
    ''' </summary>
    Private Sub calcularTotales()
        Dim nVacaciones As Integer = Calendarios.getIdTurnoVacaciones()
        Dim nHoras As Decimal = 0

        For Each fila As DataRow In dtTurnos.Rows
            Dim nIdTurno As Integer = fila("idTurno")
            ' Counts the days set to this shift. For example, 22 days of a "07:30" shift give 22
            ' days and 165 hours.
            Dim n As Integer = Array.FindAll(dias, Function(x) x = nIdTurno).Length
            fila("dias") = n
            fila("HorasAsignadas") = n * horasTurno(fila)
            nHoras += n * horasTurno(fila)
            ' Enjoyed holidays are only updated when the holiday shift is one of the dtTurnos
            ' rows.
            If nIdTurno = nVacaciones Then tbDiasVacDisfrutadas.Text = n
        Next

        ' Puts dias back into tbCadLab as "id;id;...", keeping the text in step with the grid.
        tbCadLab.Text = String.Join(";", dias)
        ' Val reads non-numeric text as 0. For example, 30 allowed and 12 enjoyed leave 18.
        tbDiasVacPendientes.Text = Val(tbDiasVac.Text) - Val(tbDiasVacDisfrutadas.Text)
        ' The decimal is shown in the current culture's format; btOK_Click converts it with
        ' numeroSQL before saving.
        tbHorasConvAsignadas.Text = nHoras
    End Sub

    ''' <summary>
    ''' BDInterfazLink escribe los números tal cual en el SQL: con punto decimal.
    ''' </summary>
    Private Shared Function numeroSQL(ByVal sTexto As String) As String
        Dim n As Decimal
        ' Parses with the current culture and falls back to 0 on failure. For example, "165,5"
        ' under a Spanish culture becomes "165.5".
        Decimal.TryParse(sTexto, n)
        Return n.ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Días asignados de cada turno en CALENDARIO_TURNO (Turnos.tieneDiasAsignados no deja borrar un turno en uso).
    ''' </summary>
    Private Sub guardarTurnos()
        For Each fila As DataRow In dtTurnos.Rows
            Dim params As New Hashtable
            params.Add("@idTurno", CInt(fila("idTurno")))
            params.Add("@nivel", nivel)
            ' CInt(valorPK) needs an existing calendar, so this runs only after the record is
            ' updated or inserted and Ini has reloaded valorPK.
            params.Add("@id", CInt(valorPK))
            params.Add("@n", CInt(fila("dias")))
            ' An existing row is updated even to 0, so a shift taken off every day stops counting.
            ' A new row is written only for shifts in use.
            If Calendarios.existeCalendarioTurno(fila("idTurno"), nivel, valorPK) Then
                myADO.RunSQL("UPDATE CALENDARIO_TURNO SET nDiasAsignados = @n WHERE idTurno = @idTurno AND nivel = @nivel AND id = @id", myADO.tBDLista.CynoLin, params)
            ElseIf fila("dias") > 0 Then
                myADO.RunSQL("INSERT INTO CALENDARIO_TURNO (idTurno, nivel, id, nDiasAsignados) VALUES (@idTurno, @nivel, @id, @n)", myADO.tBDLista.CynoLin, params)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Borra el calendario del año y nivel (con sus filas de CALENDARIO_TURNO).
    ''' </summary>
    Public Sub borrarRegistro(ByVal nAnyo As Integer, ByVal nDeptId As Integer, ByVal nUserId As Integer, ByVal nNivel As Integer)
        Dim params As New Hashtable

        ' Ini finds the calendar from the employee id for USUARIO and from the department id
        ' otherwise. For the company level, the year alone decides.
        If nNivel = Departamentos.Nivel.USUARIO Then
            Call Ini(nNivel, nAnyo, nUserId)
        Else
            Call Ini(nNivel, nAnyo, nDeptId)
        End If
        If Not existeCalendario() Then Exit Sub

        params.Add("@nivel", nivel)
        params.Add("@id", CInt(valorPK))
        ' The shift counts are removed first, then the calendar row itself by its key.
        myADO.RunSQL("DELETE FROM CALENDARIO_TURNO WHERE nivel = @nivel AND id = @id", myADO.tBDLista.CynoLin, params)
        BorrarRegistroPorPK(valorPK, Nothing, myADO.tBDLista.CynoLin)
    End Sub

#End Region

#Region "EVENTOS"

    Private Sub frmCalendarioMod_Load(sender As Object, e As EventArgs) Handles Me.Load
        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)

        lbNombreCalendario.Text = nombreCalendario()
        iniciarCalendario()

        If existeCalendario() Then
            BDInterfazLink.ShowRegistroBD(Me, ObtenerRegistroPorPK(Nothing, myADO.tBDLista.CynoLin), Nothing)
            ' The shift query gets the department or employee id in its own slot and 0 in the
            ' other; the company level passes 0 for both.
            dtTurnos = Turnos.CargarGridTurnosCalendario(anyo, nivel, IIf(nivel = Departamentos.Nivel.DEPARTAMENTO, id, 0), IIf(nivel = Departamentos.Nivel.USUARIO, id, 0))
        Else
            ' A new calendar gets a weekday/weekend pattern, the default holiday allowance and 0
            ' agreed hours.
            tbAnyo.Text = anyo
            tbCodigo.Text = id
            tbCadLab.Text = diasPorDefecto()
            tbDiasVac.Text = diasVacPorDefecto()
            tbHorasConv.Text = "0"
            dtTurnos = Turnos.CargarGridTurnosCalendarioModoNuevo()
        End If

        ' tbCadLab must hold whole numbers separated by ';'. An empty or non-numeric part makes
        ' CInt throw.
        dias = Array.ConvertAll(tbCadLab.Text.Split(";"c), Function(s) CInt(s))
        dtTurnos.DefaultView.Sort = "ordre"
        dgvTurnos.DataSource = dtTurnos.DefaultView
        dgvTurnos.Columns(gColsTurnos.idTurno).Visible = False
        dgvTurnos.Columns(gColsTurnos.color).Visible = False
        dgvTurnos.Columns(gColsTurnos.especial).Visible = False
        dgvTurnos.Columns(gColsTurnos.ordre).Visible = False
        dgvTurnos.Columns(gColsTurnos.codigo).HeaderText = LANG.GetTextoLang("gvcCodigo")
        dgvTurnos.Columns(gColsTurnos.nombre).HeaderText = LANG.GetTextoLang("gvcNombre")
        dgvTurnos.Columns(gColsTurnos.colorAux).HeaderText = LANG.GetTextoLang("gvcColor")
        dgvTurnos.Columns(gColsTurnos.dias).HeaderText = LANG.GetTextoLang("gvcDias")
        dgvTurnos.Columns(gColsTurnos.horas).HeaderText = LANG.GetTextoLang("gvcHoras")
        dgvTurnos.Columns(gColsTurnos.HorasAsignadas).HeaderText = LANG.GetTextoLang("gvcHorasAsignadas")
        dgvTurnos.Columns(gColsTurnos.codigo).Width = 45
        dgvTurnos.Columns(gColsTurnos.nombre).Width = 130
        dgvTurnos.Columns(gColsTurnos.colorAux).Width = 45
        dgvTurnos.Columns(gColsTurnos.dias).Width = 45
        dgvTurnos.Columns(gColsTurnos.horas).Width = 50

        ' Both steps read dias, so it must be loaded first.
        pintarDias()
        calcularTotales()

        Select Case modoForm
            Case BDInterfazLink.Modo.Vista
                BDInterfazLink.ControlesReadOnly(Me, True, Nothing)
                ' After the controls are made read-only, Cancel is enabled again so the form can
                ' still be closed.
                Me.btCancelar.Enabled = True
                Me.Text = LANG.GetTextoLang("titCalendarioModVista")
            Case BDInterfazLink.Modo.Edicion
                Me.Text = LANG.GetTextoLang("titCalendarioModEdicion")
            Case BDInterfazLink.Modo.Nuevo
                Me.Text = LANG.GetTextoLang("titCalendarioModNuevo")
        End Select
    End Sub

    Private Sub dgvTurnos_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvTurnos.CellFormatting
        If e.ColumnIndex = gColsTurnos.colorAux Then
            ' The visible swatch column is painted with the hidden "R|G|B" colour of the same row.
            e.CellStyle.BackColor = leerColor(dgvTurnos.Rows(e.RowIndex).Cells(gColsTurnos.color).Value.ToString)
        End If
    End Sub

    ''' <summary>
    ''' Da el turno seleccionado en la lista a los días seleccionados en el calendario.
    ''' </summary>
    Private Sub btAsignar_Click(sender As Object, e As EventArgs) Handles btAsignar.Click
        If dgvTurnos.CurrentRow Is Nothing Then Exit Sub
        Dim nIdTurno As Integer = dgvTurnos.CurrentRow.Cells(gColsTurnos.idTurno).Value

        For Each celda As DataGridViewCell In dgvCalendario.SelectedCells
            ' ColumnIndex is the day minus 1, so this skips cells past the month's end, such as
            ' ColumnIndex 28 (day 29) of February in a non-leap year.
            If celda.ColumnIndex < Date.DaysInMonth(anyo, celda.RowIndex + 1) Then
                dias(New Date(anyo, celda.RowIndex + 1, celda.ColumnIndex + 1).DayOfYear - 1) = nIdTurno
            End If
        Next
        pintarDias()
        calcularTotales()
    End Sub

    Private Sub tbDiasVac_TextChanged(sender As Object, e As EventArgs) Handles tbDiasVac.TextChanged
        ' Same formula as calcularTotales, so pending days follow edits to the allowance.
        tbDiasVacPendientes.Text = Val(tbDiasVac.Text) - Val(tbDiasVacDisfrutadas.Text)
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        ' Recomputed so tbCadLab and the totals match the grid before they are written.
        calcularTotales()
        tbHorasConv.Text = numeroSQL(tbHorasConv.Text)
        tbHorasConvAsignadas.Text = numeroSQL(tbHorasConvAsignadas.Text)

        If existeCalendario() Then
            ActualizarRegistroPorPK(Nothing, myADO.tBDLista.CynoLin)
            guardarTurnos()
            MessageBox.Show(LANG.GetTextoLang("sMsgRegAct"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            InsertarRegistro(Nothing, myADO.tBDLista.CynoLin)
            ' Ini looks the calendar up again, so valorPK now holds the new record's id instead of
            ' "-1".
            Call Ini(nivel, anyo, id)
            tbPK.Text = valorPK
            ' Las vacaciones del empleado se prorratean a sus fechas de alta y baja en el año.
            If nivel = Departamentos.Nivel.USUARIO Then
                Calendarios.ActualizarProrrataVacaciones(anyo, id)
                ' Setting tbDiasVac fires tbDiasVac_TextChanged, which recalculates pending days
                ' before the record is updated again.
                tbDiasVac.Text = Calendarios.cargarCalendarioUserPorPK(anyo, id).Rows(0)("nDiasVac")
                ActualizarRegistroPorPK(Nothing, myADO.tBDLista.CynoLin)
            End If
            guardarTurnos()
            MessageBox.Show(LANG.GetTextoLang("sMsgRegAdd"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' On a form shown with ShowDialog, setting DialogResult closes it and hands the result to
        ' the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btCancelar_Click(sender As Object, e As EventArgs) Handles btCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

End Class
