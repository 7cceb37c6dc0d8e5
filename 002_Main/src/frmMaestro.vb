Public Class frmMaestro
    ''' <summary>
    ''' Shared so the caller can read the choice after the form closes; every Load resets both.
    ''' </summary>
    Public Shared pkMaestro As String
    Public Shared rowMaestro As Integer
	Private Datos As DataTable
	Private sQueryName As String

    Public Sub New(psQueryName As String)

		' Llamada necesaria para el diseñador.
		InitializeComponent()
		sQueryName = psQueryName
        ' The query (a table or view) of that name is what the grid shows.
        Datos = myADO.getTable(psQueryName)

		' Agregue cualquier inicialización después de la llamada a InitializeComponent().

	End Sub

    Public Sub New(Nombre As String, ByRef dt As DataTable)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        sQueryName = Nombre
        Datos = dt
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
    End Sub

	Private Sub frmMaestro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		pkMaestro = ""
        rowMaestro = -1
		Me.Text = sQueryName
		cargarGrid()
		estiloGrid()
	End Sub

	Private Sub cargarGrid()
		dgv.DataSource = Datos
	End Sub

	Private Sub estiloGrid()
		' The grid needs at least two columns, or indexing throws.
		dgv.Columns.Item(0).DefaultCellStyle.BackColor = Color.LightGray
		dgv.Columns.Item(1).DefaultCellStyle.BackColor = SystemColors.Info
    End Sub


    Private Sub dgv_CellDoubleClick1(sender As Object, e As DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' A header double-click has RowIndex -1 and selects nothing.
        If (e.RowIndex < 0) Then
            Exit Sub
        End If
		rowMaestro = e.RowIndex
        ' The first column of the clicked row, in the grid's own order, is taken as the record key.
        pkMaestro = dgv.Rows(e.RowIndex).Cells(0).Value.ToString
		Close()
	End Sub


    Private Sub frmMaestro_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode.ToString
            Case "Escape"
                Close()
        End Select
    End Sub
End Class
