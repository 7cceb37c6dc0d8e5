Imports Microsoft.Office.Interop

Public Class frmImport
    Dim sTabla As String
    Dim sTitulo As String
    ''' <summary>
    ''' Name of the mapping loaded or saved last, offered again when saving.
    ''' </summary>
    Dim sNombreConfig As String = ""
    ''' <summary>
    ''' The table's columns (COLUMN_NAME) offered by frmImportSelectColumna.
    ''' </summary>
    Friend dtCampos As DataTable
    ''' <summary>
    ''' The first sheet of the open file: one column per header cell of row 1, one row per
    ''' following row, up to the first empty one.
    ''' </summary>
    Friend dtExcel As DataTable
    ''' <summary>
    ''' Mapping: file column (its header) to the table column it goes into.
    ''' </summary>
    Friend dicMapeo As New Dictionary(Of String, String)

    Public Sub New(tabla As String, titulo As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        sTabla = tabla
        sTitulo = titulo

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub frmImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargarTextoControles(Me, diccLANG, Nothing)
        Me.Text = LANG.GetTextoLang("titImportar") & " - " & sTitulo
        lbArchivo.Text = ""

        dtCampos = myADO.getSQL("SELECT COLUMN_NAME FROM INFORMATION_SCHEMA.COLUMNS WHERE UPPER(TABLE_NAME) = UPPER(@tabla) AND TABLE_SCHEMA = SCHEMA_NAME() ORDER BY ORDINAL_POSITION", , New Hashtable From {{"@tabla", sTabla}})
    End Sub

    Private Sub btnAbrirArchivo_Click(sender As Object, e As EventArgs) Handles btnAbrirArchivo.Click
        Dim ofDialog As New OpenFileDialog()

        With ofDialog
            .Filter = "Excel (*.xls)|*.xls"
            .DefaultExt = "xls"
        End With

        If Not (ofDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        CargarExcel(ofDialog.FileName)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads the first sheet of the workbook at sRuta into dtExcel and shows it.
    ''' </summary>
    Friend Sub CargarExcel(sRuta As String)
        Dim xlApp As New Excel.ApplicationClass
        Dim xlLibro As Excel.Workbook
        Dim xlHoja As Excel.Worksheet
        Dim oRw As DataRow
        Dim bVacia As Boolean
        Dim nCol As Integer = 1
        Dim nFila As Integer = 2

        xlLibro = xlApp.Workbooks.Open(sRuta)
        xlHoja = xlLibro.Worksheets(1)

        dtExcel = New DataTable
        Do While xlHoja.Cells(1, nCol).Value IsNot Nothing
            dtExcel.Columns.Add(CStr(xlHoja.Cells(1, nCol).Value), GetType(Object))
            nCol += 1
        Loop
        Do
            bVacia = True
            oRw = dtExcel.NewRow
            For c As Integer = 0 To dtExcel.Columns.Count - 1
                If xlHoja.Cells(nFila, c + 1).Value IsNot Nothing Then
                    oRw.Item(c) = xlHoja.Cells(nFila, c + 1).Value
                    bVacia = False
                End If
            Next
            If bVacia Then Exit Do
            dtExcel.Rows.Add(oRw)
            nFila += 1
        Loop

        xlLibro.Close(False)
        xlApp.Quit()

        lbArchivo.Text = sRuta
        dgvDatos.DataSource = dtExcel
        mostrarColumnas()
        btnGuardarConfig.Enabled = True
        btnImportar.Enabled = True
    End Sub

    ''' <summary>
    ''' Each column header shows the file's header and, after "->", the table column it is mapped to.
    ''' </summary>
    Private Sub mostrarColumnas()
        For Each col As DataGridViewColumn In dgvDatos.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
            col.HeaderText = col.DataPropertyName
            If dicMapeo.ContainsKey(col.DataPropertyName) Then col.HeaderText &= " -> " & dicMapeo(col.DataPropertyName)
        Next
    End Sub

    Private Sub dgvDatos_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvDatos.ColumnHeaderMouseClick
        Dim sColExcel As String = dgvDatos.Columns(e.ColumnIndex).DataPropertyName
        Dim sAnt As String = ""
        Dim f As frmImportSelectColumna

        dicMapeo.TryGetValue(sColExcel, sAnt)
        f = New frmImportSelectColumna(dtCampos, sAnt)
        f.ShowDialog()
        asignarColumna(sColExcel, f.sColumna)
    End Sub

    ''' <summary>
    ''' Maps the file column sColExcel to the table column sColumna; an empty sColumna clears it.
    ''' </summary>
    Friend Sub asignarColumna(sColExcel As String, sColumna As String)
        If sColumna = "" Then
            dicMapeo.Remove(sColExcel)
        Else
            dicMapeo(sColExcel) = sColumna
        End If
        mostrarColumnas()
    End Sub

    Private Sub btnGuardarConfig_Click(sender As Object, e As EventArgs) Handles btnGuardarConfig.Click
        Dim f As New frmImportGuardarConfig(sTabla, sNombreConfig)

        f.ShowDialog()
        If f.iCodFinal = 1 Then
            GuardarConfig(f.sNombre)
        End If
    End Sub

    Private Sub btnCargarConfig_Click(sender As Object, e As EventArgs) Handles btnCargarConfig.Click
        Dim dt As DataTable
        Dim f As frmMaestro

        dt = myADO.getSQL("SELECT nombre, COUNT(*) AS columnas FROM IMPORT_CONFIG WHERE tabla = @tabla GROUP BY nombre ORDER BY nombre", myADO.tBDLista.CynoLin, New Hashtable From {{"@tabla", sTabla}})
        f = New frmMaestro(LANG.GetTextoLang("titImportCargarConfig"), dt)
        f.ShowDialog()
        If frmMaestro.pkMaestro <> "" Then
            CargarConfig(frmMaestro.pkMaestro)
        End If
    End Sub

    ''' <summary>
    ''' True when a mapping named nombre is saved for tabla.
    ''' </summary>
    Public Function existeNombreConfig(tabla As String, nombre As String) As Boolean
        Dim dt As DataTable

        dt = myADO.getSQL("SELECT nombre FROM IMPORT_CONFIG WHERE tabla = @tabla AND nombre = @nombre", myADO.tBDLista.CynoLin, New Hashtable From {{"@tabla", tabla}, {"@nombre", nombre}})
        Return dt.Rows.Count > 0
    End Function

    ''' <summary>
    ''' Saves the current mapping under sNombre, replacing a saved one of the same name.
    ''' </summary>
    Friend Sub GuardarConfig(sNombre As String)
        Dim params As New Hashtable From {{"@tabla", sTabla}, {"@nombre", sNombre}}

        myADO.RunSQL("DELETE FROM IMPORT_CONFIG WHERE tabla = @tabla AND nombre = @nombre", myADO.tBDLista.CynoLin, params)
        For Each kv As KeyValuePair(Of String, String) In dicMapeo
            params("@columnaExcel") = kv.Key
            params("@columnaTabla") = kv.Value
            myADO.RunSQL("INSERT INTO IMPORT_CONFIG (tabla, nombre, columnaExcel, columnaTabla) VALUES (@tabla, @nombre, @columnaExcel, @columnaTabla)", myADO.tBDLista.CynoLin, params)
        Next
        sNombreConfig = sNombre
    End Sub

    ''' <summary>
    ''' Replaces the current mapping with the one saved under sNombre.
    ''' </summary>
    Friend Sub CargarConfig(sNombre As String)
        Dim dt As DataTable

        dt = myADO.getSQL("SELECT columnaExcel, columnaTabla FROM IMPORT_CONFIG WHERE tabla = @tabla AND nombre = @nombre", myADO.tBDLista.CynoLin, New Hashtable From {{"@tabla", sTabla}, {"@nombre", sNombre}})
        dicMapeo.Clear()
        For Each oRw As DataRow In dt.Rows
            dicMapeo(oRw("columnaExcel")) = oRw("columnaTabla")
        Next
        sNombreConfig = sNombre
        mostrarColumnas()
    End Sub

    Private Sub btnImportar_Click(sender As Object, e As EventArgs) Handles btnImportar.Click
        Dim nImportados As Integer

        Me.Cursor = Cursors.WaitCursor
        nImportados = Importar()
        Me.Cursor = Cursors.Default
        MessageBox.Show(LANG.GetTextoLang("sMsgImportados") & " " & nImportados, APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Inserts each row of dtExcel into the table, the mapped columns only, and returns how many
    ''' rows went in. A row the database refuses is left out, and so is an employee whose code exists.
    ''' </summary>
    Friend Function Importar() As Integer
        Dim lColumnas As New List(Of String)
        Dim sCampos As String = ""
        Dim sValores As String = ""
        Dim sSQL As String
        Dim params As Hashtable
        Dim nImportados As Integer = 0
        Dim sColCodigo As String = ""

        For Each kv As KeyValuePair(Of String, String) In dicMapeo
            If dtExcel.Columns.Contains(kv.Key) Then
                sCampos &= If(sCampos = "", "", ", ") & kv.Value
                sValores &= If(sValores = "", "", ", ") & "@p" & lColumnas.Count
                lColumnas.Add(kv.Key)
                If UCase(sTabla) = "TB_USER" AndAlso UCase(kv.Value) = "SUSERID" Then sColCodigo = kv.Key
            End If
        Next
        sSQL = "INSERT INTO " & sTabla & " (" & sCampos & ") VALUES (" & sValores & ")"

        For Each oRw As DataRow In dtExcel.Rows
            If sColCodigo <> "" AndAlso Usuarios.ExisteCodigoUsuario(oRw(sColCodigo).ToString, "-1") Then Continue For
            params = New Hashtable
            For n As Integer = 0 To lColumnas.Count - 1
                params("@p" & n) = oRw(lColumnas(n))
            Next
            If myADO.RunSQL(sSQL, , params) Then nImportados += 1
        Next
        Return nImportados
    End Function

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
