Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

''' <summary>
''' J15 export (frmExport writes a table to an .xls) and J16 import of employees (frmImport reads an
''' .xls, maps its columns, saves and reuses the mapping and inserts the rows).
''' </summary>
Public Class ExportImportTests

    Private Shared Function RutaTemporal(nombre As String) As String
        ' The time suffix keeps files from different runs apart.
        Return Path.Combine(Path.GetTempPath(), nombre & " " & Now.ToString("HHmmssfff") & ".xls")
    End Function

    ''' <summary>An .xls made as a user makes it: the first sheet holds the rows, the header first.</summary>
    Private Shared Function HacerExcel(ParamArray filas As Object()()) As String
        Dim libro As New HSSFWorkbook
        Dim hoja As ISheet = libro.CreateSheet("Hoja1")
        ' Date cells get a date format, so they are stored as dates just as Excel would store
        ' them.
        Dim fecha As ICellStyle = libro.CreateCellStyle()
        fecha.DataFormat = libro.CreateDataFormat().GetFormat("dd/mm/yyyy")
        For f As Integer = 0 To filas.Length - 1
            Dim fila As IRow = hoja.CreateRow(f)
            For c As Integer = 0 To filas(f).Length - 1
                ' Strings become text cells and Dates become formatted date cells. Everything else
                ' is converted to Double, so 1601 becomes a numeric cell.
                If TypeOf filas(f)(c) Is String Then
                    fila.CreateCell(c).SetCellValue(CStr(filas(f)(c)))
                ElseIf TypeOf filas(f)(c) Is Date Then
                    fila.CreateCell(c).SetCellValue(CDate(filas(f)(c)))
                    fila.GetCell(c).CellStyle = fecha
                Else
                    fila.CreateCell(c).SetCellValue(CDbl(filas(f)(c)))
                End If
            Next
        Next
        Dim ruta As String = RutaTemporal("J16")
        Using fs As New FileStream(ruta, FileMode.Create)
            libro.Write(fs)
        End Using
        Return ruta
    End Function

    Private Shared Function Usuario(nombre As String) As DataRow
        ' Rows(0) throws if no user has that name.
        Return myADO.getSQL("SELECT * FROM TB_USER WHERE sUserName = @nombre", myADO.tBDLista.CynoLin, New Collections.Hashtable From {{"@nombre", nombre}}).Rows(0)
    End Function

    <Fact>
    Public Sub J15_ExportarEscribeLaCabeceraYLasFilasDeLaTabla()
        TestBD.Conectar()
        Dim nombre As String = "J15 " & Now.ToString("HHmmssfff")
        Assert.True(myADO.RunSQL("INSERT INTO TB_USER (sUserID, sUserName) VALUES ('1501', @nombre)", myADO.tBDLista.CynoLin, New Collections.Hashtable From {{"@nombre", nombre}}))
        Try
            Dim ruta As String = RutaTemporal("Usuarios")
            ' Call New lets the constructor and Exportar run in one statement.
            Call New frmExport("TB_USER", "Usuarios").Exportar(ruta)

            Dim dt As DataTable = myADO.getTable("TB_USER")
            Dim hoja As ISheet
            Using fs As New FileStream(ruta, FileMode.Open, FileAccess.Read)
                hoja = New HSSFWorkbook(fs).GetSheetAt(0)
            End Using
            ' Row 0 holds the column names, in the table's column order.
            Assert.Equal(dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName), hoja.GetRow(0).Cells.Select(Function(c) c.StringCellValue))
            ' LastRowNum is zero-based, and row 0 is the header, so it equals the number of data
            ' rows.
            Assert.Equal(dt.Rows.Count, hoja.LastRowNum)
            ' Single requires the new user to appear exactly once.
            Dim fila As IRow = Enumerable.Range(1, hoja.LastRowNum).Select(Function(f) hoja.GetRow(f)).Single(Function(r) r.GetCell(dt.Columns("sUserName").Ordinal).StringCellValue = nombre)
            Assert.Equal("1501", fila.GetCell(dt.Columns("sUserID").Ordinal).StringCellValue)
            ' The numeric id is written as a number, so it is compared as a Double.
            Assert.Equal(CDbl(Usuario(nombre)("nUserIdn")), fila.GetCell(dt.Columns("nUserIdn").Ordinal).NumericCellValue)
        Finally
            myADO.RunSQL("DELETE FROM TB_USER WHERE sUserName = @nombre", myADO.tBDLista.CynoLin, New Collections.Hashtable From {{"@nombre", nombre}})
        End Try
    End Sub

    <Fact>
    Public Sub J16_ImportarEmpleadosConUnaConfiguracionGuardadaYReutilizarla()
        TestBD.Conectar()
        LANG.CargarIdioma()
        Dim marca As String = Now.ToString("HHmmssfff")
        Dim config As String = "basic " & marca
        Try
            ' The codes are numbers and the start dates date cells, as typed in Excel; the third column is mapped and then cleared.
            Dim imp As New frmImport("TB_USER", "Usuarios")
            imp.Show()
            ' Column names are compared in lower case, as the mapping calls below use them.
            Assert.Contains("susername", imp.dtCampos.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("COLUMN_NAME")).ToLower))
            ' The codes are numeric cells and the start dates are date cells. The import must
            ' still store "1601" as text and the dates as dates.
            imp.CargarExcel(HacerExcel({"Código", "Nombre", "Notas", "Alta"}, {1601, "Ana J16 " & marca, "x", #2/1/2026#}, {1602, "Luis J16 " & marca, "y", #2/2/2026#}))
            Assert.Equal(2, imp.dtExcel.Rows.Count)
            imp.asignarColumna("Código", "suserid")
            imp.asignarColumna("Nombre", "susername")
            imp.asignarColumna("Notas", "observaciones")
            ' Assigning "" clears the mapping of Notas, so observaciones must end up NULL.
            imp.asignarColumna("Notas", "")
            imp.asignarColumna("Alta", "nstartdate")
            Assert.False(imp.existeNombreConfig("TB_USER", config))
            imp.GuardarConfig(config)
            ' Importar returns the number of rows inserted.
            Assert.Equal(2, imp.Importar())
            Assert.Equal("1601", Usuario("Ana J16 " & marca)("sUserID"))
            Assert.Equal(#2/1/2026#, Usuario("Ana J16 " & marca)("nStartDate"))
            Assert.Equal(#2/2/2026#, Usuario("Luis J16 " & marca)("nStartDate"))
            Assert.True(IsDBNull(Usuario("Luis J16 " & marca)("observaciones")))

            ' The same file again: its codes exist, nothing goes in.
            Assert.Equal(0, imp.Importar())
            Assert.Equal(2, myADO.getSQL("SELECT * FROM TB_USER WHERE sUserName LIKE @nombre", myADO.tBDLista.CynoLin, New Collections.Hashtable From {{"@nombre", "% J16 " & marca}}).Rows.Count)
            imp.Close()

            ' Saving under a name that exists for the table asks first; No keeps the dialog open.
            Dim guardar As New frmImportGuardarConfig("TB_USER", config)
            guardar.Show()
            ' Answering No to the replace question keeps the dialog open and leaves iCodFinal
            ' Nothing.
            Assert.Equal({LANG.GetTextoLang("sMsgReemplazarArchivo")}, TestBD.Mensajes(Sub() guardar.btnOK.PerformClick(), DialogResult.No))
            Assert.Null(guardar.iCodFinal)
            guardar.Close()
            ' Config names belong to a table, so the same name is free for another table.
            Assert.False(imp.existeNombreConfig("TB_EVENT_LOG_D2", config))

            ' Another file, its columns in another order, through the saved mapping.
            Dim otra As New frmImport("TB_USER", "Usuarios")
            otra.CargarExcel(HacerExcel({"Nombre", "Código"}, {"Eva J16 " & marca, 1603}))
            ' The saved mapping goes by header name, so a different column order still maps
            ' correctly.
            otra.CargarConfig(config)
            Assert.Equal(1, otra.Importar())
            Assert.Equal("1603", Usuario("Eva J16 " & marca)("sUserID"))

            ' The list of saved mappings, sorted by the user: the row clicked is the one chosen.
            Dim guardadas As New DataTable
            guardadas.Columns.Add("nombre")
            guardadas.Columns.Add("columnas", GetType(Integer))
            guardadas.Rows.Add("a " & config, 2)
            guardadas.Rows.Add(config, 2)
            Dim lista As New frmMaestro(LANG.GetTextoLang("titImportCargarConfig"), guardadas)
            lista.Show()
            ' In descending order, "basic …" sorts above "a basic …", so config becomes row 0.
            lista.dgv.Sort(lista.dgv.Columns(0), ComponentModel.ListSortDirection.Descending)
            ' The private double-click handler is called directly for row 0, column 0.
            GetType(frmMaestro).GetMethod("dgv_CellDoubleClick1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lista, {lista.dgv, New DataGridViewCellEventArgs(0, 0)})
            ' pkMaestro is shared and must take the first column of the row as shown after
            ' sorting, not as first added.
            Assert.Equal(config, frmMaestro.pkMaestro)
        Finally
            ' Removes every user this run inserted, and its saved mapping.
            myADO.RunSQL("DELETE FROM TB_USER WHERE sUserName LIKE @nombre", myADO.tBDLista.CynoLin, New Collections.Hashtable From {{"@nombre", "% J16 " & marca}})
            myADO.RunSQL("DELETE FROM IMPORT_CONFIG WHERE nombre = @nombre", myADO.tBDLista.CynoLin, New Collections.Hashtable From {{"@nombre", config}})
        End Try
    End Sub

End Class
