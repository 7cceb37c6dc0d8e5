' Stand-in for Microsoft.Office.Interop.Excel (Excel driven through COM), which cannot be had off
' Windows. It holds only the members the program calls and hands them on to NPOI, which opens and
' saves real .xls workbooks. Excel itself is a host program: Visible shows nothing here, the saved
' file is the result.
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlBordersIndex
        xlEdgeTop = 8
        xlEdgeRight = 10
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlBorderWeight
        xlHairline = 1
        xlThin = 2
        xlMedium = -4138
        xlThick = 4
    End Enum

    Public Enum XlColorIndex
        xlColorIndexAutomatic = -4105
    End Enum

    Public Enum XlPasteType
        xlPasteAll = -4104
    End Enum

    Public Enum XlPasteSpecialOperation
        xlPasteSpecialOperationNone = -4142
    End Enum

    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
    End Enum

    Public Enum XlFileFormat
        xlExcel8 = 56
    End Enum

    Public Class ApplicationClass
        Friend libroActivo As Workbook
        Private ReadOnly libros As New Workbooks(Me)

        Public Property DisplayAlerts As Boolean = True
        Public Property Visible As Boolean

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return libros
            End Get
        End Property

        ' The sheets of the workbook opened last.
        Public ReadOnly Property Sheets As Sheets
            Get
                Return libroActivo.Worksheets
            End Get
        End Property

        ' Excel would end here; with no Excel running there is nothing to end.
        Public Sub Quit()
        End Sub

        ' Excel takes "\" and "/" alike.
        Friend Shared Function Ruta(nombre As Object) As String
            Return CStr(nombre).Replace("\"c, Path.DirectorySeparatorChar)
        End Function
    End Class

    Public Class Workbooks
        Private ReadOnly app As ApplicationClass

        Friend Sub New(app As ApplicationClass)
            Me.app = app
        End Sub

        Public Function Open(Filename As String) As Workbook
            Using fs As New FileStream(ApplicationClass.Ruta(Filename), FileMode.Open, FileAccess.Read)
                app.libroActivo = New Workbook(New HSSFWorkbook(fs))
            End Using
            Return app.libroActivo
        End Function

        ' A new workbook with one empty sheet.
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim libro As New HSSFWorkbook
            libro.CreateSheet("Hoja1")
            app.libroActivo = New Workbook(libro)
            Return app.libroActivo
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly libro As HSSFWorkbook

        Friend Sub New(libro As HSSFWorkbook)
            Me.libro = libro
        End Sub

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(libro)
            End Get
        End Property

        ' As Excel does, a name without an extension is saved with ".xls" added; an existing file is replaced.
        Public Sub SaveAs(Optional Filename As Object = Nothing, Optional FileFormat As Object = Nothing,
                          Optional Password As Object = Nothing, Optional WriteResPassword As Object = Nothing,
                          Optional ReadOnlyRecommended As Object = Nothing, Optional CreateBackup As Object = Nothing,
                          Optional AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange)
            Dim nombre As String = ApplicationClass.Ruta(Filename)
            If Path.GetExtension(nombre) = "" Then nombre &= ".xls"
            Using fs As New FileStream(nombre, FileMode.Create, FileAccess.Write)
                libro.Write(fs)
            End Using
        End Sub

        ' What was not saved with SaveAs is dropped.
        Public Sub Close(Optional SaveChanges As Object = Nothing)
            libro.Close()
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly libro As HSSFWorkbook

        Friend Sub New(libro As HSSFWorkbook)
            Me.libro = libro
        End Sub

        ' Index counts from 1.
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                Return New Worksheet(libro.GetSheetAt(CInt(Index) - 1))
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly hoja As ISheet

        Friend Sub New(hoja As ISheet)
            Me.hoja = hoja
        End Sub

        Public Property Name As String
            Get
                Return hoja.SheetName
            End Get
            Set(value As String)
                hoja.Workbook.SetSheetName(hoja.Workbook.GetSheetIndex(hoja), value)
            End Set
        End Property

        Public Sub Delete()
            hoja.Workbook.RemoveSheetAt(hoja.Workbook.GetSheetIndex(hoja))
        End Sub

        ' Range("A5"), Range("A3:K4") or Range("A3", "K4").
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Return New Range(hoja, CellRangeAddress.ValueOf(CStr(Cell1) & If(Cell2 Is Nothing, "", ":" & CStr(Cell2))))
            End Get
        End Property

        ' Cells(row, column), both counting from 1.
        Public ReadOnly Property Cells(RowIndex As Object, ColumnIndex As Object) As Range
            Get
                Return New Range(hoja, New CellRangeAddress(CInt(RowIndex) - 1, CInt(RowIndex) - 1, CInt(ColumnIndex) - 1, CInt(ColumnIndex) - 1))
            End Get
        End Property

        Public ReadOnly Property HPageBreaks As HPageBreaks
            Get
                Return New HPageBreaks(hoja)
            End Get
        End Property
    End Class

    Public Class HPageBreaks
        Private ReadOnly hoja As ISheet

        Friend Sub New(hoja As ISheet)
            Me.hoja = hoja
        End Sub

        ' The break goes above the first row of Before.
        Public Sub Add(Before As Object)
            hoja.SetRowBreak(CType(Before, Range).area.FirstRow)
        End Sub
    End Class

    Public Class Range
        ' What Copy put on the clipboard, for the next PasteSpecial.
        Private Shared portapapeles As Range

        Private ReadOnly hoja As ISheet
        Friend ReadOnly area As CellRangeAddress

        Friend Sub New(hoja As ISheet, area As CellRangeAddress)
            Me.hoja = hoja
            Me.area = area
        End Sub

        Private Function Celda(fila As Integer, col As Integer) As ICell
            Return CellUtil.GetCell(CellUtil.GetRow(fila, hoja), col)
        End Function

        Private Iterator Function Celdas() As IEnumerable(Of ICell)
            For f As Integer = area.FirstRow To area.LastRow
                For c As Integer = area.FirstColumn To area.LastColumn
                    Yield Celda(f, c)
                Next
            Next
        End Function

        ' Reads the first cell; writing sets every cell of the range.
        Public Property Value As Object
            Get
                Return Leer(Celda(area.FirstRow, area.FirstColumn))
            End Get
            Set(v As Object)
                For Each c As ICell In Celdas()
                    Escribir(c, v)
                Next
            End Set
        End Property

        ' As Excel's Value, a date-formatted cell gives a Date (Value2 would give the serial number).
        Private Shared Function Leer(c As ICell) As Object
            Select Case c.CellType
                Case CellType.String : Return c.StringCellValue
                Case CellType.Numeric : Return If(DateUtil.IsCellDateFormatted(c), CObj(c.DateCellValue), c.NumericCellValue)
                Case CellType.Boolean : Return c.BooleanCellValue
                Case Else : Return Nothing
            End Select
        End Function

        Private Shared Sub Escribir(c As ICell, v As Object)
            If v Is Nothing OrElse IsDBNull(v) Then
                c.SetBlank()
            ElseIf TypeOf v Is String Then
                c.SetCellValue(CStr(v))
            ElseIf TypeOf v Is Boolean Then
                c.SetCellValue(CBool(v))
            ElseIf TypeOf v Is Date Then
                c.SetCellValue(CDate(v))
                If Not DateUtil.IsCellDateFormatted(c) Then c.CellStyle = EstiloFecha(c.Sheet.Workbook)
            ElseIf IsNumeric(v) Then
                c.SetCellValue(CDbl(v))
            Else
                c.SetCellValue(v.ToString)
            End If
        End Sub

        Private Shared ReadOnly estilosFecha As New Dictionary(Of IWorkbook, ICellStyle)

        ' Excel shows a date it is given as a date.
        Private Shared Function EstiloFecha(libro As IWorkbook) As ICellStyle
            If Not estilosFecha.ContainsKey(libro) Then
                estilosFecha(libro) = libro.CreateCellStyle()
                estilosFecha(libro).DataFormat = libro.CreateDataFormat().GetFormat("dd/mm/yyyy hh:mm")
            End If
            Return estilosFecha(libro)
        End Function

        Public Sub Copy()
            portapapeles = Me
        End Sub

        ' Pastes the copied cells (value and format) from the top left cell of this range.
        Public Sub PasteSpecial(Optional Paste As XlPasteType = XlPasteType.xlPasteAll,
                                Optional Operation As XlPasteSpecialOperation = XlPasteSpecialOperation.xlPasteSpecialOperationNone)
            Dim origen As Range = portapapeles
            For f As Integer = 0 To origen.area.LastRow - origen.area.FirstRow
                For c As Integer = 0 To origen.area.LastColumn - origen.area.FirstColumn
                    Dim o As ICell = origen.Celda(origen.area.FirstRow + f, origen.area.FirstColumn + c)
                    Dim d As ICell = Celda(area.FirstRow + f, area.FirstColumn + c)
                    d.CellStyle = o.CellStyle
                    Escribir(d, Leer(o))
                Next
            Next
        End Sub

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Me)
            End Get
        End Property

        Public Sub ClearContents()
            For Each c As ICell In Celdas()
                c.SetBlank()
            Next
        End Sub

        ' Back to the workbook's default cell format.
        Public Sub ClearFormats()
            For Each c As ICell In Celdas()
                c.CellStyle = hoja.Workbook.GetCellStyleAt(15)
            Next
        End Sub

        Public Sub ClearComments()
            For Each c As ICell In Celdas()
                c.RemoveCellComment()
            Next
        End Sub

        Public WriteOnly Property RowHeight As Object
            Set(alto As Object)
                For f As Integer = area.FirstRow To area.LastRow
                    CellUtil.GetRow(f, hoja).HeightInPoints = CSng(alto)
                Next
            End Set
        End Property

        ' The cells along one edge of the range, and the style properties of that side.
        Friend Function Borde(indice As XlBordersIndex, ByRef linea As String, ByRef color As String) As IEnumerable(Of ICell)
            If indice = XlBordersIndex.xlEdgeTop Then
                linea = CellUtil.BORDER_TOP : color = CellUtil.TOP_BORDER_COLOR
                Return Celdas().Where(Function(c) c.RowIndex = area.FirstRow).ToList
            End If
            linea = CellUtil.BORDER_RIGHT : color = CellUtil.RIGHT_BORDER_COLOR
            Return Celdas().Where(Function(c) c.ColumnIndex = area.LastColumn).ToList
        End Function
    End Class

    Public Class Borders
        Private ReadOnly rango As Range

        Friend Sub New(rango As Range)
            Me.rango = rango
        End Sub

        Default Public ReadOnly Property Item(Index As XlBordersIndex) As Border
            Get
                Return New Border(rango, Index)
            End Get
        End Property
    End Class

    ' One edge of a range. Each property is applied to the cells' styles at once (NPOI shares equal
    ' styles, so the workbook does not run out of them).
    Public Class Border
        Private ReadOnly celdas As IEnumerable(Of ICell)
        Private ReadOnly linea As String
        Private ReadOnly color As String

        Friend Sub New(rango As Range, indice As XlBordersIndex)
            celdas = rango.Borde(indice, linea, color)
        End Sub

        ' xlContinuous keeps the weight already there (thin if there was no line); the code uses no other style.
        Public WriteOnly Property LineStyle As Object
            Set(v As Object)
                For Each c As ICell In celdas
                    Dim actual As BorderStyle = If(linea = CellUtil.BORDER_TOP, c.CellStyle.BorderTop, c.CellStyle.BorderRight)
                    Dim nuevo As BorderStyle = BorderStyle.None
                    If CInt(v) = XlLineStyle.xlContinuous Then nuevo = If(actual = BorderStyle.None, BorderStyle.Thin, actual)
                    CellUtil.SetCellStyleProperty(c, linea, nuevo)
                Next
            End Set
        End Property

        Public WriteOnly Property Weight As Object
            Set(v As Object)
                Dim estilo As BorderStyle
                Select Case CInt(v)
                    Case XlBorderWeight.xlHairline : estilo = BorderStyle.Hair
                    Case XlBorderWeight.xlMedium : estilo = BorderStyle.Medium
                    Case XlBorderWeight.xlThick : estilo = BorderStyle.Thick
                    Case Else : estilo = BorderStyle.Thin
                End Select
                For Each c As ICell In celdas
                    CellUtil.SetCellStyleProperty(c, linea, estilo)
                Next
            End Set
        End Property

        ' Automatic, or an index of Excel's palette (1 = black is the file's colour 8).
        Public WriteOnly Property ColorIndex As Object
            Set(v As Object)
                Dim indice As Short = If(CInt(v) = XlColorIndex.xlColorIndexAutomatic, HSSFColor.Automatic.Index, CShort(CInt(v) + 7))
                For Each c As ICell In celdas
                    CellUtil.SetCellStyleProperty(c, color, indice)
                Next
            End Set
        End Property
    End Class

End Namespace
