Imports Microsoft.Office.Interop

Public Class frmExport
    Dim sTabla As String
    Dim sTitulo As String

    Public Sub New(tabla As String, titulo As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        sTabla = tabla
        sTitulo = titulo

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub frmExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CargarTextoControles(Me, diccLANG, Nothing)
        Me.Text = LANG.GetTextoLang("titExportar") & " - " & sTitulo
    End Sub

    Private Sub btnExportar_Click(sender As Object, e As EventArgs) Handles btnExportar.Click
        Dim sfDialog As New SaveFileDialog()

        With sfDialog
            .FileName = sTitulo
            .Filter = "Excel (*.xls)|*.xls"
            .DefaultExt = "xls"
        End With

        ' Cancelling the file dialog writes nothing and leaves this form open.
        If Not (sfDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Exportar(sfDialog.FileName)
        Me.Cursor = Cursors.Default
        MessageBox.Show(LANG.GetTextoLang("sMsgExportado") & " " & sfDialog.FileName, APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes every row of the table to a new workbook at sRuta: row 1 holds the column names.
    ''' </summary>
    Friend Sub Exportar(sRuta As String)
        Dim dt As DataTable = myADO.getTable(sTabla)
        Dim xlApp As New Excel.ApplicationClass
        Dim xlLibro As Excel.Workbook
        Dim xlHoja As Excel.Worksheet

        ' The file dialog has already asked before replacing a file.
        xlApp.DisplayAlerts = False
        xlLibro = xlApp.Workbooks.Add
        xlHoja = xlLibro.Worksheets(1)

        For c As Integer = 0 To dt.Columns.Count - 1
            xlHoja.Cells(1, c + 1).Value = dt.Columns(c).ColumnName
        Next
        For f As Integer = 0 To dt.Rows.Count - 1
            For c As Integer = 0 To dt.Columns.Count - 1
                xlHoja.Cells(f + 2, c + 1).Value = dt.Rows(f).Item(c)
            Next
        Next

        xlLibro.SaveAs(sRuta, Excel.XlFileFormat.xlExcel8)
        xlLibro.Close()
        xlApp.Quit()
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
