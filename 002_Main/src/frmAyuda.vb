' A help window that shows a section's HTML help page in a web browser control, next to a list of
' keywords that can be filtered. On load it fills diccAyuda, which maps each help subsection to an
' anchor name. It then fills the section combo from Ayuda.cargarCombobox, selects the user's
' current section and opens that page at the anchor for the current subsection. Changing the
' section reloads the keyword grid into dvKeywords and the page. Typing filters dvKeywords by the
' current language's column, and clicking a keyword jumps to its hidden anchor.
Imports Main.Aplicacion
Public Class frmAyuda
    ''' <summary>
    ''' Replaced by a new DefaultView on each section change; buscar applies its RowFilter to this
    ''' view.
    ''' </summary>
    Dim dvKeywords As DataView
    ''' <summary>
    ''' Values are appended after "#" in the page URL, so several subsections can share a name such
    ''' as "Nuevo" because they live in different section pages.
    ''' </summary>
    Dim diccAyuda As New Dictionary(Of Integer, String)

    ''' <summary>
    ''' Column positions in the table returned by Ayuda.cargarCombobox.
    ''' </summary>
    Private Enum comboAyuda
        codigo = 0
        lang
    End Enum

    ''' <summary>
    ''' Column positions in the keyword grid; marcador holds the anchor to jump to.
    ''' </summary>
    Private Enum gridCols
        keyword = 0
        marcador
    End Enum

    ''' <summary>
    ''' ToString returns description, so the combo shows the translated text while value keeps the
    ''' section code.
    ''' </summary>
    Public Class ValueDescriptionPair
        Public value As Object
        Public description As String

        Public Sub New(ByVal newValue As Object, ByVal newDescription As String)
            value = newValue
            description = newDescription
        End Sub

        Public Overrides Function ToString() As String
            Return description
        End Function
    End Class

    Private Sub frmAyuda_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        BDInterfazLink.CargarTextoControles(Me, LANG.diccLANG, Nothing)
        Select Case LANG.LangApp
            Case "ES"
                Me.Text = LANG.GetTextoLang("titAyuda") & " " & APPName
            Case "EN"
                Me.Text = APPName & " " & LANG.GetTextoLang("titAyuda")
            Case "CAT"
                Me.Text = LANG.GetTextoLang("titAyuda") & " " & APPName
        End Select

        ' Must run before cargarCombobox, because selecting a combo item already calls
        ' cargarPaginaInicial, which looks up diccAyuda.
        crearDiccionario()
        cargarCombobox()
        cargarValoresIniciales()
        cargarPaginaInicial()

    End Sub

    Private Sub crearDiccionario()
        'Cargar tabla diccionario
        diccAyuda.Clear()

        diccAyuda.Add(Aplicacion.subSeccionesAyuda.administracion_roles, "Roles")
        diccAyuda.Add(Aplicacion.subSeccionesAyuda.baseDatos_configuracion, "Configuracion")
        diccAyuda.Add(Aplicacion.subSeccionesAyuda.calendario_borrar, "Borrar")
        diccAyuda.Add(Aplicacion.subSeccionesAyuda.calendario_edicion, "Edicion")
        diccAyuda.Add(Aplicacion.subSeccionesAyuda.calendario_nuevo, "Nuevo")
        diccAyuda.Add(Aplicacion.subSeccionesAyuda.controlPresencia_, "")
        diccAyuda.Add(Aplicacion.subSeccionesAyuda.correo_configuracion, "Configuracion")
        diccAyuda.Add(Aplicacion.subSeccionesAyuda.dispositivos_, "")
        diccAyuda.Add(Aplicacion.subSeccionesAyuda.informes_nuevo, "Nuevo")
        diccAyuda.Add(Aplicacion.subSeccionesAyuda.turnos_horas, "Horas")
        diccAyuda.Add(Aplicacion.subSeccionesAyuda.turnos_horasExtra, "HExtra")
        diccAyuda.Add(Aplicacion.subSeccionesAyuda.turnos_horquilla, "Horquilla")
        diccAyuda.Add(Aplicacion.subSeccionesAyuda.turnos_nuevo, "Nuevo")
        diccAyuda.Add(Aplicacion.subSeccionesAyuda.turnos_tramos, "Tramos")
        diccAyuda.Add(Aplicacion.subSeccionesAyuda.usuario_nuevo, "Nuevo")


    End Sub

    Private Sub cargarCombobox()
        Dim oRow(1) As Object
        Dim dtCombo As DataTable
        Dim dr As DataRow
        dtCombo = Ayuda.cargarCombobox()

        For Each dr In dtCombo.Rows
            oRow(0) = dr(comboAyuda.codigo)
            ' The second column is a language key, and it is translated before display.
            Dim des As String = LANG.GetTextoLang(dr(comboAyuda.lang))
            cmbSecciones.Items.Add(New ValueDescriptionPair(oRow(0), des))
        Next

        ' Raises SelectedValueChanged, which loads the grid and page for the first section. This
        ' throws if the table has no rows.
        cmbSecciones.SelectedIndex = 0
    End Sub

    Private Sub cargarGrid(ByVal codigo As String)
        dvKeywords = Ayuda.cargarGrid(codigo, LANG.LangApp).DefaultView
        dgvKeywords.DataSource = dvKeywords
        estiloGrid()
    End Sub

    Private Sub estiloGrid()
        ' The column is hidden from view, but dgvKeywords_CellClick still reads it.
        dgvKeywords.Columns(gridCols.marcador).Visible = False

        If dgvKeywords.Rows.Count = 0 Then Exit Sub
        ' Clears the row selected by default, so no keyword looks chosen until it is clicked.
        dgvKeywords.SelectedRows(0).Selected = False
    End Sub

    Private Sub cargarValoresIniciales()
        ' Opens on the section the user is in (rows come ordered by codigo, so index = codigo).
        cmbSecciones.SelectedIndex = Aplicacion.seccionAyuda
    End Sub

    Private Sub cargarPaginaInicial()
        ' Builds a path such as <exe folder>\HELP\HTML\<code>_ES.html#<anchor>. The anchor always
        ' comes from Aplicacion.subSeccionAyuda, whichever section is selected.
        Dim url As Uri = New Uri("file:///" & Aplicacion.CarpetaEjecutable & "\HELP\HTML\" & DirectCast(cmbSecciones.SelectedItem, ValueDescriptionPair).value & "_ES.html" & "#" & diccAyuda(Aplicacion.subSeccionAyuda))
        wbAyuda.Url = url
    End Sub

    Private Sub buscar(ByVal valor As String)
        ' Quotes are doubled so the typed text stays inside the RowFilter string literal, e.g.
        ' "l'hora" becomes "l''hora", and LIKE's wildcards and brackets are bracketed so they match
        ' as typed.
        valor = System.Text.RegularExpressions.Regex.Replace(valor.Replace("'", "''"), "[\[\]*%]", "[$0]")
        ' For any other language code, the filter is left unchanged.
        Select Case LANG.LangApp
            Case "ES"
                dvKeywords.RowFilter = "keywords_ES LIKE '*" + valor + "*'"
            Case "EN"
                dvKeywords.RowFilter = "keywords_EN LIKE '*" + valor + "*'"
            Case "CAT"
                dvKeywords.RowFilter = "keywords_CAT LIKE '*" + valor + "*'"
        End Select
    End Sub

    Private Sub cmbSecciones_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbSecciones.SelectedValueChanged
        Dim cmb As ComboBox = sender
        ' The section code and the current language select which keyword rows Ayuda.cargarGrid
        ' returns.
        cargarGrid(DirectCast(cmb.SelectedItem, ValueDescriptionPair).value.ToString)
        cargarPaginaInicial()
        wbAyuda.Focus()
    End Sub

    Private Sub tbFiltro_TextChanged(sender As Object, e As EventArgs) Handles tbFiltro.TextChanged
        buscar(tbFiltro.Text)
    End Sub

    Private Sub dgvKeywords_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvKeywords.CellClick

        Dim dgv As DataGridView = sender
        ' Opens the same section page, positioned at the anchor held in the clicked row's marcador
        ' cell.
        Dim url As Uri = New Uri("file:///" & Aplicacion.CarpetaEjecutable & "\HELP\HTML\" & DirectCast(cmbSecciones.SelectedItem, ValueDescriptionPair).value.ToString & "_ES.html" & "#" & dgv.Rows(e.RowIndex).Cells(gridCols.marcador).Value.ToString)
        wbAyuda.Url = url
    End Sub


End Class
