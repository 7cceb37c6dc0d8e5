''' <summary>
''' Dialog that asks for the name under which an import configuration for a given table is saved.
''' The constructor stores the table and the suggested name and shows the name in the text box, and
''' Load sets localized captions. OK rejects an empty name. It then asks a temporary frmImport
''' whether that name already exists for the table, and if it does, the user must confirm the
''' replacement, since answering No keeps the dialog open. After closing, callers read sNombre with
''' iCodFinal set to 1 for OK or 0 for Cancel.
''' </summary>
Public Class frmImportGuardarConfig
    Dim sTabla
    Public sNombre
    Public iCodFinal

    Public Sub New(tabla As String, nombre As String)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        sTabla = tabla
        sNombre = nombre

        tbNombre.Text = sNombre
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub frmImportGuardarConfig_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = LANG.GetTextoLang("titImportGuardarConfig")
        lbNombre.Text = LANG.GetTextoLang("lbNombre")
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Using oImp As New frmImport("", "")
            If validaForm() Then
                If oImp.existeNombreConfig(sTabla, tbNombre.Text) Then
                    If MessageBox.Show(LANG.GetTextoLang("sMsgReemplazarArchivo"), APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If


                sNombre = tbNombre.Text
                iCodFinal = 1
                Me.Close()
            End If
        End Using
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        iCodFinal = 0
        Me.Close()
    End Sub

    Private Function validaForm() As Boolean
        If tbNombre.Text = "" Then
            MessageBox.Show(LANG.GetTextoLang("sMsgCampoNombreOblig"), APPName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        Return True
    End Function
End Class
