' Builds a yearly shift-schedule workbook in Excel from every shift returned by
' Turnos.CargarTodoTurnos, reusing the header, cell formats and borders of a template sheet.
' crearHorarioTurnos first writes the localized headers. It then checks the shifts' slot counts to
' decide whether a second block for slots 3 and 4 is kept, and fills one row per shift by pasting
' a template cell's format and then overwriting its value. Rows go into an upper block for slots 1
' and 2 and, when needed, a matching lower block; with both blocks, shifts past the fourteenth
' move to a second page at fixed rows. The finished sheet is renamed, the other template sheets
' are deleted, and the workbook is saved and shown.
Imports System.Data.SqlClient
Imports System.Management
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Reporting.WinForms
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Procedimientos Privados"

    ''' <summary>
    ''' Works through Excel interop on sheet 3 of the template found under Plantillas in
    ''' Aplicacion.CarpetaEjecutable, and saves into the InformesExcel folder there. The Excel
    ''' instance is created here and is not quit at the end; it is left running and visible so the
    ''' user gets the workbook.
    ''' </summary>
    Private Sub crearHorarioTurnos()

        ' Set when any shift has 3 or more slots. It decides whether the lower block from row 21
        ' is kept, whether the split after 14 shifts applies, and whether a closing border is
        ' drawn for that block.
        Dim blnExiste As Boolean = False

        Dim m_xlApp As New Excel.ApplicationClass
        Dim m_xlBook As Excel.Workbook
        Dim m_xlHoja As Excel.Worksheet

        ' With alerts off, the later sheet deletes and the SaveAs run without Excel dialogs; with
        ' alerts on, Delete asks for confirmation and SaveAs asks before replacing a file of the
        ' same name.
        m_xlApp.DisplayAlerts = False

        ' The template is opened fresh on each run and only saved under a new name later, so the
        ' template file itself is never written.
        m_xlBook = m_xlApp.Workbooks.Open(Aplicacion.CarpetaEjecutable & "\Plantillas\PlantillaCalendarioEmpleado.xls")
        ' Only this third sheet is filled; sheets 1 and 2 are deleted before saving.
        m_xlHoja = m_xlBook.Worksheets(3)

        'Escribir el texto de la cabecera
        m_xlHoja.Range("C1").Value = LANG.GetTextoLang("sMsgHorarioTurnos")
        m_xlHoja.Range("J1").Value = LANG.GetTextoLang("sMsgImpresion")
        ' Rows 3-4 head the upper block (slots 1 and 2, data from row 5) and rows 21-22 head the
        ' lower block (slots 3 and 4, data from row 23). Each slot spans four columns, so slots 1
        ' and 3 start at D and slots 2 and 4 start at H.
        m_xlHoja.Range("D3").Value = LANG.GetTextoLang("sMsgTramo") & " " & 1.ToString
        m_xlHoja.Range("H3").Value = LANG.GetTextoLang("sMsgTramo") & " " & 2.ToString
        m_xlHoja.Range("D21").Value = LANG.GetTextoLang("sMsgTramo") & " " & 3.ToString
        m_xlHoja.Range("H21").Value = LANG.GetTextoLang("sMsgTramo") & " " & 4.ToString
        m_xlHoja.Range("A4").Value = LANG.GetTextoLang("sMsgTurno")
        m_xlHoja.Range("A22").Value = LANG.GetTextoLang("sMsgTurno")
        m_xlHoja.Range("B4").Value = LANG.GetTextoLang("sMsgHoras")
        m_xlHoja.Range("B22").Value = LANG.GetTextoLang("sMsgHoras")

        ' Within a slot the four columns are, in order: entry time, entry Horquilla, exit time,
        ' exit Horquilla. This matches the Tramo columns written per shift below, for example
        ' D=Tramo1HoraE, E=Tramo1HorquillaE, F=Tramo1HoraS and G=Tramo1HorquillaS.
        Dim Entrada As String = LANG.GetTextoLang("sMsgEntrada")
        Dim Horquilla As String = LANG.GetTextoLang("sMsgHorquilla")
        Dim Salida As String = LANG.GetTextoLang("sMsgSalida")

        m_xlHoja.Range("D4").Value = Entrada
        m_xlHoja.Range("H4").Value = Entrada
        m_xlHoja.Range("D22").Value = Entrada
        m_xlHoja.Range("H22").Value = Entrada

        m_xlHoja.Range("F4").Value = Salida
        m_xlHoja.Range("J4").Value = Salida
        m_xlHoja.Range("F22").Value = Salida
        m_xlHoja.Range("J22").Value = Salida

        m_xlHoja.Range("E4").Value = Horquilla
        m_xlHoja.Range("G4").Value = Horquilla
        m_xlHoja.Range("I4").Value = Horquilla
        m_xlHoja.Range("K4").Value = Horquilla

        m_xlHoja.Range("E22").Value = Horquilla
        m_xlHoja.Range("G22").Value = Horquilla
        m_xlHoja.Range("I22").Value = Horquilla
        m_xlHoja.Range("K22").Value = Horquilla

        ' The table is read once and walked twice, first to set blnExiste and then to write rows,
        ' so both passes see the same shift order.
        Dim dta As DataTable = Turnos.CargarTodoTurnos
        For Each dtr As DataRow In dta.Rows
            ' A single row with 3 or more slots turns on the lower block for slots 3 and 4
            ' for every shift. An empty table leaves it off and writes no rows.
            If dtr(turnoTodoCols.NumeroTramos) >= 3 Then
                blnExiste = True
            End If
        Next
        ' With no 3- or 4-slot shift, the lower block's header area is wiped so only the upper
        ' table remains. This must run before the writing loop. Without the lower block, shifts
        ' keep going down from row 5, so with 16 or more shifts rows 20-23 hold data that a later
        ' clear would erase.
        If Not blnExiste Then

            m_xlHoja.Range("A20", "K23").ClearContents()
            m_xlHoja.Range("A20", "K23").ClearFormats()
            m_xlHoja.Range("A20", "K23").ClearComments()
            ' Clearing contents and formats acts on the cells only, so the height of row 21, which
            ' held the slot 3/4 titles, is set here separately.
            m_xlHoja.Range("A21").RowHeight = 12.75

        End If

        ' Next free row of the upper block, starting right under its header rows 3-4.
        Dim fila As Integer = 5
        ' Next free row of the lower block, under its header rows 21-22. Both counters advance
        ' together, so a shift's lower row is always 18 rows below its upper row: 5 and 23 on the
        ' first page, 43 and 61 on the second.
        Dim filaDos As Integer = 23
        ' Counts shifts already handled, so it is the zero-based index of the current row, not a
        ' page number; the page switch happens when it reaches 14.
        Dim pagina As Integer = 0
        For Each dtr As DataRow In dta.Rows

            ' The page break before row 39 is added only when the lower block exists and there are
            ' more than 14 shifts, the ones the first page holds.
            If dta.Rows.Count > 14 And blnExiste Then
                ' Row 39 starts the second page, whose headers and data are placed from row 41
                ' onward in the Else branch.
                m_xlHoja.HPageBreaks.Add(m_xlHoja.Range("A39"))
            End If

            ' This is the first page: it takes the first 14 shifts when both blocks exist, or
            ' every shift when only the upper block is used. Example with both blocks and 20
            ' shifts: indexes 0-13 go to rows 5-18 and 23-36, and indexes 14-19 fall to the Else
            ' branch.
            If pagina < 14 Or Not blnExiste Then

                'Columna Turno
                m_xlHoja.Range("A5").Copy()
                ' Each cell first gets a full paste of a template cell, which carries its format,
                ' and then its value is overwritten with the shift's data. Most sources are in row
                ' 5, but column C takes C6, G takes F5 and K takes J5.
                m_xlHoja.Range("A" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("A" & fila).Value = dtr(turnoTodoCols.Nombre)

                'Columna de Horas
                m_xlHoja.Range("B5").Copy()
                m_xlHoja.Range("B" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("B" & fila).Value = dtr(turnoTodoCols.Horas)

                'Columna Identificador Color
                m_xlHoja.Range("C6").Copy()
                ' The value written under the color-identifier heading is the shift's
                ' NumeroTramos.
                m_xlHoja.Range("C" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("C" & fila).Value = dtr(turnoTodoCols.NumeroTramos)
                ' A medium right edge on C, G and K separates the shift columns from slot 1 and
                ' slot 1 from slot 2, and closes the table on the right.
                m_xlHoja.Range("C" & fila).Borders(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlContinuous
                m_xlHoja.Range("C" & fila).Borders(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                m_xlHoja.Range("C" & fila).Borders(XlBordersIndex.xlEdgeRight).ColorIndex = XlColorIndex.xlColorIndexAutomatic

                'Primera columnas primer periodo de entrada, salida y horquilla
                m_xlHoja.Range("D5").Copy()
                m_xlHoja.Range("D" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("D" & fila).Value = dtr(turnoTodoCols.Tramo1HoraE)

                m_xlHoja.Range("E5").Copy()
                m_xlHoja.Range("E" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("E" & fila).Value = dtr(turnoTodoCols.Tramo1HorquillaE)

                m_xlHoja.Range("F5").Copy()
                m_xlHoja.Range("F" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("F" & fila).Value = dtr(turnoTodoCols.Tramo1HoraS)

                m_xlHoja.Range("F5").Copy()
                m_xlHoja.Range("G" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("G" & fila).Value = dtr(turnoTodoCols.Tramo1HorquillaS)
                m_xlHoja.Range("G" & fila).Borders(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlContinuous
                m_xlHoja.Range("G" & fila).Borders(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                m_xlHoja.Range("G" & fila).Borders(XlBordersIndex.xlEdgeRight).ColorIndex = XlColorIndex.xlColorIndexAutomatic

                'Segunda columnas, Entrada y Salida del Segundo Periodo de trabajo.
                m_xlHoja.Range("H5").Copy()
                m_xlHoja.Range("H" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("H" & fila).Value = dtr(turnoTodoCols.Tramo2HoraE)

                m_xlHoja.Range("I5").Copy()
                m_xlHoja.Range("I" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("I" & fila).Value = dtr(turnoTodoCols.Tramo2HorquillaE)

                'Tercera columna, Salida del Segundo Periodo de trabajo.
                m_xlHoja.Range("J5").Copy()
                m_xlHoja.Range("J" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("J" & fila).Value = dtr(turnoTodoCols.Tramo2HoraS)

                m_xlHoja.Range("J5").Copy()
                m_xlHoja.Range("K" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("K" & fila).Value = dtr(turnoTodoCols.Tramo2HorquillaS)
                m_xlHoja.Range("K" & fila).Borders(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlContinuous
                m_xlHoja.Range("K" & fila).Borders(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                m_xlHoja.Range("K" & fila).Borders(XlBordersIndex.xlEdgeRight).ColorIndex = XlColorIndex.xlColorIndexAutomatic

                'Escribir el Segundo tramo en la hoja de turnos.
                If blnExiste Then

                    ' The lower row for the same shift gets only values and right borders, with no
                    ' template paste, so these cells keep whatever format those sheet rows already
                    ' have.
                    m_xlHoja.Range("A" & filaDos).Value = dtr(turnoTodoCols.Nombre)
                    m_xlHoja.Range("B" & filaDos).Value = dtr(turnoTodoCols.Horas)
                    m_xlHoja.Range("C" & filaDos).Value = dtr(turnoTodoCols.NumeroTramos)

                    m_xlHoja.Range("C" & filaDos).Borders(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlContinuous
                    m_xlHoja.Range("C" & filaDos).Borders(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                    m_xlHoja.Range("C" & filaDos).Borders(XlBordersIndex.xlEdgeRight).ColorIndex = XlColorIndex.xlColorIndexAutomatic

                    ' Slot 3 fills D-G and slot 4 fills H-K, the same column layout as slots 1 and
                    ' 2 in the upper row.
                    m_xlHoja.Range("D" & filaDos).Value = dtr(turnoTodoCols.Tramo3HoraE)
                    m_xlHoja.Range("E" & filaDos).Value = dtr(turnoTodoCols.Tramo3HorquillaE)
                    m_xlHoja.Range("F" & filaDos).Value = dtr(turnoTodoCols.Tramo3HoraS)
                    m_xlHoja.Range("G" & filaDos).Value = dtr(turnoTodoCols.Tramo3HorquillaS)

                    m_xlHoja.Range("G" & filaDos).Borders(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlContinuous
                    m_xlHoja.Range("G" & filaDos).Borders(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                    m_xlHoja.Range("G" & filaDos).Borders(XlBordersIndex.xlEdgeRight).ColorIndex = XlColorIndex.xlColorIndexAutomatic

                    m_xlHoja.Range("H" & filaDos).Value = dtr(turnoTodoCols.Tramo4HoraE)
                    m_xlHoja.Range("I" & filaDos).Value = dtr(turnoTodoCols.Tramo4HorquillaE)
                    m_xlHoja.Range("J" & filaDos).Value = dtr(turnoTodoCols.Tramo4HoraS)
                    m_xlHoja.Range("K" & filaDos).Value = dtr(turnoTodoCols.Tramo4HorquillaS)
                    m_xlHoja.Range("K" & filaDos).Borders(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlContinuous
                    m_xlHoja.Range("K" & filaDos).Borders(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                    m_xlHoja.Range("K" & filaDos).Borders(XlBordersIndex.xlEdgeRight).ColorIndex = XlColorIndex.xlColorIndexAutomatic

                End If

            Else

                ' This branch is reached only with both blocks present and index 14 or higher. At
                ' index 14 the counters jump to the second page: upper rows start at 43 and lower
                ' rows at 61, still 18 apart. Later shifts count on from there; for example, index
                ' 19 lands on rows 48 and 66.
                If pagina = 14 Then
                    fila = 43
                    filaDos = 61
                End If

                'Campos de la cabecera.
                m_xlHoja.Range("A3", "K4").Copy()
                ' Copies the upper header rows 3-4 to rows 41-42, directly above the second page's
                ' first upper data row 43.
                m_xlHoja.Range("A41").PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)

                'Columna Turno
                m_xlHoja.Range("A5").Copy()
                m_xlHoja.Range("A" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("A" & fila).Value = dtr(turnoTodoCols.Nombre)

                'Columna de Horas
                m_xlHoja.Range("B5").Copy()
                m_xlHoja.Range("B" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("B" & fila).Value = dtr(turnoTodoCols.Horas)

                'Columna Identificador Color
                m_xlHoja.Range("C6").Copy()
                m_xlHoja.Range("C" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("C" & fila).Value = dtr(turnoTodoCols.NumeroTramos)
                m_xlHoja.Range("C" & fila).Borders(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlContinuous
                m_xlHoja.Range("C" & fila).Borders(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                m_xlHoja.Range("C" & fila).Borders(XlBordersIndex.xlEdgeRight).ColorIndex = XlColorIndex.xlColorIndexAutomatic

                'Escribir las columnas del primer periodo.
                m_xlHoja.Range("D5").Copy()
                m_xlHoja.Range("D" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("D" & fila).Value = dtr(turnoTodoCols.Tramo1HoraE)

                m_xlHoja.Range("E5").Copy()
                m_xlHoja.Range("E" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("E" & fila).Value = dtr(turnoTodoCols.Tramo1HorquillaE)

                m_xlHoja.Range("F5").Copy()
                m_xlHoja.Range("F" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("F" & fila).Value = dtr(turnoTodoCols.Tramo1HoraS)

                m_xlHoja.Range("F5").Copy()
                m_xlHoja.Range("G" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("G" & fila).Value = dtr(turnoTodoCols.Tramo1HorquillaS)
                m_xlHoja.Range("G" & fila).Borders(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlContinuous
                m_xlHoja.Range("G" & fila).Borders(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                m_xlHoja.Range("G" & fila).Borders(XlBordersIndex.xlEdgeRight).ColorIndex = XlColorIndex.xlColorIndexAutomatic

                'Segunda Entrada y Salida del segundo Periodo.
                m_xlHoja.Range("H5").Copy()
                m_xlHoja.Range("H" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("H" & fila).Value = dtr(turnoTodoCols.Tramo2HoraE)

                m_xlHoja.Range("I5").Copy()
                m_xlHoja.Range("I" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("I" & fila).Value = dtr(turnoTodoCols.Tramo2HorquillaE)

                'Tercera columna Salida del segundo periodo.
                m_xlHoja.Range("J5").Copy()
                m_xlHoja.Range("J" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("J" & fila).Value = dtr(turnoTodoCols.Tramo2HoraS)

                m_xlHoja.Range("J5").Copy()
                m_xlHoja.Range("K" & fila).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                m_xlHoja.Range("K" & fila).Value = dtr(turnoTodoCols.Tramo2HorquillaS)
                m_xlHoja.Range("K" & fila).Borders(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlContinuous
                m_xlHoja.Range("K" & fila).Borders(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                m_xlHoja.Range("K" & fila).Borders(XlBordersIndex.xlEdgeRight).ColorIndex = XlColorIndex.xlColorIndexAutomatic

                If blnExiste Then

                    ' Copies the lower header rows 21-22 to rows 59-60, directly above the second
                    ' page's lower data from row 61. Unlike on the first page, these lower cells
                    ' also get template formats pasted before their values.
                    m_xlHoja.Range("A21", "K22").Copy()
                    m_xlHoja.Range("A59").PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)

                    m_xlHoja.Range("A5").Copy()
                    m_xlHoja.Range("A" & filaDos).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    m_xlHoja.Range("A" & filaDos).Value = dtr(turnoTodoCols.Nombre)

                    'Columna de Horas
                    m_xlHoja.Range("B5").Copy()
                    m_xlHoja.Range("B" & filaDos).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    m_xlHoja.Range("B" & filaDos).Value = dtr(turnoTodoCols.Horas)

                    'Columna Identificador Color
                    m_xlHoja.Range("C6").Copy()
                    m_xlHoja.Range("C" & filaDos).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    m_xlHoja.Range("C" & filaDos).Value = dtr(turnoTodoCols.NumeroTramos)
                    m_xlHoja.Range("C" & filaDos).Borders(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlContinuous
                    m_xlHoja.Range("C" & filaDos).Borders(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                    m_xlHoja.Range("C" & filaDos).Borders(XlBordersIndex.xlEdgeRight).ColorIndex = XlColorIndex.xlColorIndexAutomatic

                    'Primera columnas primer periodo de entrada, salida y horquilla
                    m_xlHoja.Range("D5").Copy()
                    m_xlHoja.Range("D" & filaDos).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    m_xlHoja.Range("D" & filaDos).Value = dtr(turnoTodoCols.Tramo3HoraE)

                    m_xlHoja.Range("E5").Copy()
                    m_xlHoja.Range("E" & filaDos).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    m_xlHoja.Range("E" & filaDos).Value = dtr(turnoTodoCols.Tramo3HorquillaE)

                    m_xlHoja.Range("F5").Copy()
                    m_xlHoja.Range("F" & filaDos).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    m_xlHoja.Range("F" & filaDos).Value = dtr(turnoTodoCols.Tramo3HoraS)

                    m_xlHoja.Range("F5").Copy()
                    m_xlHoja.Range("G" & filaDos).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    m_xlHoja.Range("G" & filaDos).Value = dtr(turnoTodoCols.Tramo3HorquillaS)
                    m_xlHoja.Range("G" & filaDos).Borders(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlContinuous
                    m_xlHoja.Range("G" & filaDos).Borders(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                    m_xlHoja.Range("G" & filaDos).Borders(XlBordersIndex.xlEdgeRight).ColorIndex = XlColorIndex.xlColorIndexAutomatic

                    'Segunda columnas, Entrada y Salida del Segundo Periodo de trabajo.
                    m_xlHoja.Range("H5").Copy()
                    m_xlHoja.Range("H" & filaDos).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    m_xlHoja.Range("H" & filaDos).Value = dtr(turnoTodoCols.Tramo4HoraE)

                    m_xlHoja.Range("I5").Copy()
                    m_xlHoja.Range("I" & filaDos).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    m_xlHoja.Range("I" & filaDos).Value = dtr(turnoTodoCols.Tramo4HorquillaE)

                    'Tercera columna, Salida del Segundo Periodo de trabajo.
                    m_xlHoja.Range("J5").Copy()
                    m_xlHoja.Range("J" & filaDos).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    m_xlHoja.Range("J" & filaDos).Value = dtr(turnoTodoCols.Tramo4HoraS)

                    m_xlHoja.Range("J5").Copy()
                    m_xlHoja.Range("K" & filaDos).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                    m_xlHoja.Range("K" & filaDos).Value = dtr(turnoTodoCols.Tramo4HorquillaS)
                    m_xlHoja.Range("K" & filaDos).Borders(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlContinuous
                    m_xlHoja.Range("K" & filaDos).Borders(XlBordersIndex.xlEdgeRight).Weight = XlBorderWeight.xlMedium
                    m_xlHoja.Range("K" & filaDos).Borders(XlBordersIndex.xlEdgeRight).ColorIndex = XlColorIndex.xlColorIndexAutomatic

                End If

            End If

            ' All three counters advance for every shift in either branch, so after the loop fila
            ' and filaDos point to the row just below the last one written in each block.
            fila += 1
            filaDos += 1
            pagina += 1

        Next

        'Cerrar el Borde de la Primera parte del Informe
        m_xlHoja.Range("A" & fila, "K" & fila).Borders(XlBordersIndex.xlEdgeTop).LineStyle = XlLineStyle.xlContinuous
        ' Closes the upper table with a medium top edge on the row after its last shift. With no
        ' shifts, fila is still 5, so the line sits right under the header.
        m_xlHoja.Range("A" & fila, "K" & fila).Borders(XlBordersIndex.xlEdgeTop).Weight = XlBorderWeight.xlMedium
        m_xlHoja.Range("A" & fila, "K" & fila).Borders(XlBordersIndex.xlEdgeTop).ColorIndex = XlColorIndex.xlColorIndexAutomatic

        ' Draws the same closing edge for the lower block, and only when that block exists; with
        ' 20 shifts and both blocks it lands on row 67.
        If blnExiste Then

            m_xlHoja.Range("A" & filaDos, "K" & filaDos).Borders(XlBordersIndex.xlEdgeTop).LineStyle = XlLineStyle.xlContinuous
            m_xlHoja.Range("A" & filaDos, "K" & filaDos).Borders(XlBordersIndex.xlEdgeTop).Weight = XlBorderWeight.xlMedium
            m_xlHoja.Range("A" & filaDos, "K" & filaDos).Borders(XlBordersIndex.xlEdgeTop).ColorIndex = XlColorIndex.xlColorIndexAutomatic

        End If

        'Renombrar la hoja_Seleccionada de Excel y borramos las enteriores
        m_xlApp.Sheets(3).Name = LANG.GetTextoLang("sMsgHorarioTurnos") & " " & Now.Year.ToString
        ' The report sheet, just renamed to the localized title plus the current year, is sheet 3.
        ' Sheet 2 is deleted before sheet 1 because deleting sheet 1 first would move the report
        ' sheet to index 2, and the next call would delete it instead.
        m_xlApp.Sheets(2).Delete()
        m_xlApp.Sheets(1).Delete()

        'Guardar el Excel
        m_xlBook.SaveAs(Aplicacion.CarpetaEjecutable & "/InformesExcel/Calendario Turnos - " & Now.Year.ToString, , , , _
                     , , Excel.XlSaveAsAccessMode.xlNoChange)

        'Muestra el libro Excel
        m_xlApp.Workbooks.Open(Aplicacion.CarpetaEjecutable & "/InformesExcel/Calendario Turnos - " & Now.Year.ToString & ".xls")
        ' The save name depends only on the current year, so a later run in the same year replaces
        ' the earlier file without asking, since alerts are off. The saved file is opened again
        ' under that name with .xls appended, and the application is then shown to the user.
        m_xlApp.Visible = True

    End Sub

#End Region

End Class
