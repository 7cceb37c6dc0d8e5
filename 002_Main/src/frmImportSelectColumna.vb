''' <summary>
''' Dialog that lets the user choose one column from a DataTable whose rows carry a COLUMN_NAME
''' field, bound on Load as both the combo's display and value. sColumna starts as the previous
''' choice, and callers read it after closing. OK replaces it with the selected name, Borrar
''' replaces it with an empty string, and Cancel leaves it unchanged.
''' </summary>
Public Class frmImportSelectColumna

    Dim dt As DataTable
    Public sColumna As String

	Public Sub New(ByRef vDt As DataTable, sColAnt As String)

		' Llamada necesaria para el diseñador.
		InitializeComponent()
        dt = vDt
        sColumna = sColAnt

		' Agregue cualquier inicialización después de la llamada a InitializeComponent().

	End Sub

	Private Sub frmImportSelectColumna_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		Me.Text = LANG.GetTextoLang("titImportSelectColumna")
		lbSeleccionarColumna.Text = LANG.GetTextoLang("lbSeleccionarColumna")

        cmbCampos.DataSource = dt
        cmbCampos.DisplayMember = "COLUMN_NAME"
        cmbCampos.ValueMember = "COLUMN_NAME"
	End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        sColumna = cmbCampos.SelectedValue
        Me.Close()
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        sColumna = ""
        Me.Close()

    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
