Imports System.IO
Imports NPOI.SS.UserModel

''' <summary>
''' J9 shift timetable: frmMain.crearHorarioTurnos fills sheet 3 of the template and saves it as
''' InformesExcel/Calendario Turnos - year.xls.
''' </summary>
Public Class ExcelTests

    ' A shift with nTramos slots; slot t's four times are (6 + 3t):00, :05, :10, :15.
    Private Shared Sub AltaTurno(nombre As String, nTramos As Integer)
        Dim campos As String = "codigo, nombre, nTramos, horas"
        Dim valores As String = "'XL', @nombre, @nTramos, '03:00'"
        Dim params As New Collections.Hashtable From {{"@nombre", nombre}, {"@nTramos", nTramos}}
        For t As Integer = 1 To nTramos
            For i As Integer = 0 To 3
                Dim campo As String = "tramo" & t & {"HoraE", "HorquillaE", "HoraS", "HorquillaS"}(i)
                campos &= ", " & campo
                valores &= ", @" & campo
                params.Add("@" & campo, Hora(t, i))
            Next
        Next
        Assert.True(myADO.RunSQL("INSERT INTO TURNOS (" & campos & ") VALUES (" & valores & ")", myADO.tBDLista.CynoLin, params))
    End Sub

    Private Shared Function Hora(tramo As Integer, i As Integer) As String
        Return String.Format("{0:00}:{1:00}", 6 + 3 * tramo, 5 * i)
    End Function

    Private Shared Function CrearHorario() As ISheet
        Dim principal As New frmMain
        GetType(frmMain).GetMethod("crearHorarioTurnos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(principal, Nothing)
        principal.Dispose()
        Dim ruta As String = Path.Combine(Aplicacion.CarpetaEjecutable, "InformesExcel", "Calendario Turnos - " & Now.Year & ".xls")
        Using fs As New FileStream(ruta, FileMode.Open, FileAccess.Read)
            Dim libro As New NPOI.HSSF.UserModel.HSSFWorkbook(fs)
            Assert.Equal(1, libro.NumberOfSheets)
            Return libro.GetSheetAt(0)
        End Using
    End Function

    ' Columns A to K, as shown, of each row whose column A holds the name.
    Private Shared Function Filas(hoja As ISheet, nombre As String) As List(Of String())
        Dim formato As New DataFormatter
        Return Enumerable.Range(0, hoja.LastRowNum + 1).Select(Function(i) hoja.GetRow(i)).Where(Function(r) r IsNot Nothing) _
            .Select(Function(r) Enumerable.Range(0, 11).Select(Function(c) formato.FormatCellValue(r.GetCell(c))).ToArray()) _
            .Where(Function(v) v(0) = nombre).ToList()
    End Function

    <Fact>
    Public Sub J9_UnaFilaPorTurnoYBloqueInferiorSoloConTresTramos()
        TestBD.Conectar()
        LANG.CargarIdioma()
        Dim sufijo As String = Now.ToString("HHmmssfff")
        Dim dos As String = "Turno Excel dos " & sufijo
        Dim tres As String = "Turno Excel tres " & sufijo
        AltaTurno(dos, 2)
        Try
            ' Every shift once in the upper block (twice if some shift already has three slots),
            ' its slots 1 and 2 in D to K.
            Dim todos As DataTable = Turnos.CargarTodoTurnos
            Dim veces As Integer = If(todos.Rows.Cast(Of DataRow).Any(Function(r) CInt(r("nTramos")) >= 3), 2, 1)
            Dim hoja As ISheet = CrearHorario()
            Assert.Equal(LANG.GetTextoLang("sMsgHorarioTurnos") & " " & Now.Year, hoja.SheetName)
            For Each r As DataRow In todos.Rows
                Assert.Equal(veces, Filas(hoja, r("nombre").ToString).Count)
            Next
            Dim esperada As New List(Of String) From {dos, "03:00", "2"}
            For t As Integer = 1 To 2
                esperada.AddRange(Enumerable.Range(0, 4).Select(Function(i) Hora(t, i)))
            Next
            Assert.Equal(esperada.ToArray(), Filas(hoja, dos)(0))

            ' A three-slot shift brings the lower block: each shift again from row 23, slot 3 in D to G.
            AltaTurno(tres, 3)
            hoja = CrearHorario()
            For Each r As DataRow In Turnos.CargarTodoTurnos.Rows
                Assert.Equal(2, Filas(hoja, r("nombre").ToString).Count)
            Next
            Assert.Equal({tres, "03:00", "3", Hora(3, 0), Hora(3, 1), Hora(3, 2), Hora(3, 3), "", "", "", ""}, Filas(hoja, tres)(1))
        Finally
            myADO.RunSQL("DELETE FROM TURNOS WHERE nombre IN (@dos, @tres)", myADO.tBDLista.CynoLin, New Collections.Hashtable From {{"@dos", dos}, {"@tres", tres}})
        End Try
    End Sub

End Class
